' A modal dialog, built entirely in code, that collects the options for a statement of account.
' The controls are created as field initialisers and placed in the constructor, which also gives
' each one its default. After ShowDialog returns OK, the caller reads the four read-only
' properties, which read the controls directly at that moment.
Imports DevExpress.XtraEditors

''' <summary>
''' Asks which transactions a statement of account covers: StatementType 0 all of them, 1 those
''' from StartDate to EndDate, 2 those of one month, given in MonthYear as "MM/YY".
''' </summary>
Public Class StatementSelector
    Inherits XtraForm

    Private rgrpStatementType As New RadioGroup With {.Location = New Point(12, 12), .Size = New Size(330, 28)}
    Private dteStart As New DateEdit With {.Location = New Point(60, 50), .Width = 110}
    Private dteEnd As New DateEdit With {.Location = New Point(232, 50), .Width = 110}
    Private txtMonthYear As New TextEdit With {.Location = New Point(100, 80), .Width = 70}

    Public Sub New()
        Text = "Statement"
        FormBorderStyle = FormBorderStyle.FixedDialog
        StartPosition = FormStartPosition.CenterParent
        MaximizeBox = False
        MinimizeBox = False
        ClientSize = New Size(354, 150)
        rgrpStatementType.Properties.Items.AddRange(New Controls.RadioGroupItem() {
            New Controls.RadioGroupItem(0, "All dates"), New Controls.RadioGroupItem(1, "Date range"), New Controls.RadioGroupItem(2, "Month")})
        ' The items' values are the integers 0, 1 and 2, so this selects All dates and
        ' StatementType can cast it straight back.
        rgrpStatementType.EditValue = 0
        ' The range defaults to month-to-date: on the 17th it runs from the 1st of this month to
        ' the 17th.
        dteStart.EditValue = New Date(Date.Today.Year, Date.Today.Month, 1)
        dteEnd.EditValue = Date.Today
        ' The lower-case "yy" gives a two-digit year, matching the MM/YY label.
        txtMonthYear.EditValue = Date.Today.ToString("MM/yy")
        ' Setting DialogResult on the buttons closes the dialog with that result, so no click
        ' handlers are needed.
        Dim btnOK As New SimpleButton With {.Text = "OK", .DialogResult = DialogResult.OK, .Location = New Point(186, 116), .Width = 75}
        Dim btnCancel As New SimpleButton With {.Text = "Cancel", .DialogResult = DialogResult.Cancel, .Location = New Point(267, 116), .Width = 75}
        Controls.AddRange(New Control() {rgrpStatementType, New LabelControl With {.Text = "From", .Location = New Point(12, 53)}, dteStart,
                                         New LabelControl With {.Text = "To", .Location = New Point(200, 53)}, dteEnd,
                                         New LabelControl With {.Text = "Month (MM/YY)", .Location = New Point(12, 83)}, txtMonthYear, btnOK, btnCancel})
        AcceptButton = btnOK
        CancelButton = btnCancel
    End Sub

    Public ReadOnly Property StatementType() As Integer
        Get
            Return CInt(rgrpStatementType.EditValue)
        End Get
    End Property

    Public ReadOnly Property StartDate() As Date
        Get
            Return CDate(dteStart.EditValue)
        End Get
    End Property

    Public ReadOnly Property EndDate() As Date
        Get
            Return CDate(dteEnd.EditValue)
        End Get
    End Property

    Public ReadOnly Property MonthYear() As String
        Get
            ' The raw Text is returned as a string for the caller to parse as MM/YY.
            Return txtMonthYear.Text
        End Get
    End Property
End Class
