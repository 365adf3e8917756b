' Shows a dialog where the user ticks enabled users, leaving out the primary practitioner, and
' hands the choice back as a list and as a pipe-joined ID string. The constructors only store the
' incoming selection string and primary ID. Load reads both to build the query and the check-mark
' helper. OK passes the selection to the helper, sets DialogResult and hides the form so the
' caller can still read the properties. Disposal releases the unit of work opened in Load.
Imports vellaLix.BL
Imports DevExpress.Xpo
Imports DevExpress.Data.Filtering
Public Class FormPractitionerList

    Private _primaryPractitioner As String

    Private TempGridCheckMarksSelection As GridCheckMarksSelectionPL

    Private _unitOfWork As UnitOfWork

    ''' <summary>
    ''' Incoming selection, read only once, when Load first creates the check-mark helper.
    ''' </summary>
    Private _SelectedPractitionersInString As String = ""
    Private _SelectedPractitioners As New List(Of vellaLix.Data.Users)

    Sub New()
        InitializeComponent()
    End Sub

    Sub New(ByVal originalClientAccess As String)
        Me.New()
        _SelectedPractitionersInString = originalClientAccess
    End Sub


    Sub New(ByVal originalClientAccess As String, ByVal primaryPractitioner As String)
        Me.New(originalClientAccess)
        _primaryPractitioner = primaryPractitioner
    End Sub

    Public Property PrimaryPractitioner() As String
        Get
            Return _primaryPractitioner
        End Get
        Set(value As String)
            _primaryPractitioner = value
        End Set
    End Property

    Public ReadOnly Property SelectedPractitioners() As List(Of vellaLix.Data.Users)
        Get
            Return _SelectedPractitioners
        End Get
    End Property


    ''' <summary>
    ''' The setter only stores the raw string for Load; the getter is built from the list filled on
    ''' OK.
    ''' </summary>
    Public Property SelectedPractitionersInString() As String
        Get
            If SelectedPractitioners.Count < 1 OrElse (SelectedPractitioners Is Nothing) Then
                Return ""
            End If

            Dim selectedPractitionerString As New System.Text.StringBuilder
            selectedPractitionerString.Length = 0

            For Each currentUser As vellaLix.Data.Users In SelectedPractitioners
                selectedPractitionerString.Append(String.Format("({0})|", currentUser.UserID))
            Next

            ' Drops the trailing pipe, so users with IDs 3 and 7 give "(3)|(7)|" trimmed to
            ' "(3)|(7)".
            Return selectedPractitionerString.ToString.Substring(0, selectedPractitionerString.Length - 1)
        End Get
        Set(value As String)
            _SelectedPractitionersInString = value

        End Set
    End Property

    Private Sub btnSelectAll_Click(sender As System.Object, e As System.EventArgs) Handles btnSelectAll.Click
        TempGridCheckMarksSelection.SelectAll()

    End Sub

    Private Sub btnSelectNone_Click(sender As System.Object, e As System.EventArgs) Handles btnSelectNone.Click
        TempGridCheckMarksSelection.ClearSelection()
    End Sub

    Private Sub btnOK_Click(sender As System.Object, e As System.EventArgs) Handles btnOK.Click
        TempGridCheckMarksSelection.GetSelectedItems(_SelectedPractitioners)
        DialogResult = System.Windows.Forms.DialogResult.OK
        ' Hide keeps the instance alive, so the caller can read SelectedPractitioners after
        ' ShowDialog returns.
        Hide()
    End Sub

    Private Sub PractitionerList_Load(sender As System.Object, e As System.EventArgs) Handles Me.Load

        ' The unit of work stays open for the form's lifetime because the grid's collection is
        ' bound to it.
        _unitOfWork = New UnitOfWork(XpoDefault.DataLayer)
        ' A null primary ID converts to 0; a non-numeric one makes Convert.ToInt16 throw.
        gcPractitionerList.DataSource =
            New DevExpress.Xpo.XPCollection(Of vellaLix.Data.Users)(
                _unitOfWork,
                CriteriaOperator.Parse("UserEnabled = ? AND (NOT UserID = ?)", True, Convert.ToInt16(_primaryPractitioner)),
                New SortProperty("UserFirstLastName", DevExpress.Xpo.DB.SortingDirection.Ascending))


        ' The guard creates the helper once, so the incoming string pre-selects rows only on that
        ' first pass.
        If TempGridCheckMarksSelection Is Nothing Then
            TempGridCheckMarksSelection = New GridCheckMarksSelectionPL(gvPractitionerList)

            If Not (String.IsNullOrEmpty(_SelectedPractitionersInString)) Then
                TempGridCheckMarksSelection.SelectSpecified(_SelectedPractitionersInString)
            End If
        End If

        gvPractitionerList.OptionsFind.AlwaysVisible = False

    End Sub

    Private Sub sbFind_Click(sender As Object, e As System.EventArgs) Handles sbFind.Click
        gvPractitionerList.OptionsFind.AlwaysVisible = True
    End Sub

    ''' <summary>
    ''' Releases the session opened in Load, and clears the field so a repeated Disposed event skips
    ''' it.
    ''' </summary>
    Private Sub FormPractitionerList_Disposed(sender As Object, e As System.EventArgs) Handles Me.Disposed
        If _unitOfWork IsNot Nothing Then
            _unitOfWork.Dispose()
            _unitOfWork = Nothing
        End If
    End Sub

End Class
