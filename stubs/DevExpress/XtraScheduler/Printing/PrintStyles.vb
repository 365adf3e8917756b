' Stand-in for DevExpress.XtraScheduler.Printing: the print styles are plain objects holding what the program sets
' (fonts, range, print time); a style's document prints the appointments of its range, one line each, under a heading
' for each day. The styles' settings are kept in an XML file and read back.
Imports System.Collections.ObjectModel
Imports System.Drawing
Imports System.Drawing.Printing
Imports System.Xml.Linq

Namespace DevExpress.XtraScheduler.Printing
    Public Enum SchedulerPrintStyleKind
        [Default]
        Daily
        Weekly
        Monthly
        TriFold
        CalendarDetails
        Memo
    End Enum

    Public MustInherit Class SchedulerPrintStyle
        Protected Sub New(ByVal kind As SchedulerPrintStyleKind, ByVal days As Integer)
            Me.Kind = kind
            DisplayName = kind.ToString() & " Style"
            _days = days
        End Sub

        Private ReadOnly _days As Integer
        Public ReadOnly Property Kind As SchedulerPrintStyleKind
        Public Property DisplayName As String
        Public Property AppointmentFont As New Font("Times New Roman", 10)
        Public Property HeadingsFont As New Font("Times New Roman", 14)
        Public Property CalendarHeaderVisible As Boolean = True
        Public Property UseDefaultRange As Boolean = True
        Public Property StartRangeDate As Date = Date.Today
        Public Property EndRangeDate As Date = Date.Today

        ' The days printed: the set range, else as many days as the style spans from the control's start.
        Protected Overridable Function GetRange(ByVal control As SchedulerControl) As TimeInterval
            If UseDefaultRange Then Return New TimeInterval(control.Start, TimeSpan.FromDays(_days))
            Return New TimeInterval(StartRangeDate.Date, EndRangeDate.Date.AddDays(1))
        End Function

        ' Whether an appointment of the day prints (the daily style keeps those within its print time).
        Protected Overridable Function Prints(ByVal apt As Appointment, ByVal day As Date) As Boolean
            Return True
        End Function

        ''' <summary>
        ''' DevExpress's print styles lay out calendar pages (time grids, week and month boxes)
        ''' through its own printing system. In this stub, every style prints the same plain list of
        ''' lines; styles differ only in how many days they span and, for the daily style, which
        ''' appointments it keeps. A Monthly style here covers 28 days from the control's start, not
        ''' a calendar month.
        ''' </summary>
        Public Function CreateDocument(ByVal control As SchedulerControl) As PrintDocument
            Dim document As New PrintDocument() With {.DocumentName = DisplayName}
            Dim printPage As PrintPageEventHandler = Nothing
            AddHandler document.BeginPrint, Sub(s, e) printPage = PagePrinter(control)
            AddHandler document.PrintPage, Sub(s, e) printPage(s, e)
            Return document
        End Function

        ' Draws the pages of the range one after another, a page a call (for a document or a preview).
        Friend Function PagePrinter(ByVal control As SchedulerControl) As PrintPageEventHandler
            Dim range As TimeInterval = GetRange(control)
            Dim lines As New List(Of KeyValuePair(Of Font, String))()
            Dim day As Date = range.Start.Date
            While day < range.End
                lines.Add(New KeyValuePair(Of Font, String)(HeadingsFont, day.ToLongDateString()))
                If control.Storage IsNot Nothing Then
                    For Each apt As Appointment In control.Storage.GetAppointments(day, day.AddDays(1)).OrderBy(Function(a) a.Start)
                        If Prints(apt, day) Then lines.Add(New KeyValuePair(Of Font, String)(AppointmentFont, String.Format("{0:HH:mm}-{1:HH:mm}  {2}", apt.Start, apt.End, apt.Subject)))
                    Next
                End If
                day = day.AddDays(1)
            End While
            Dim index As Integer = 0
            Return Sub(s, e)
                       Dim y As Single = e.MarginBounds.Top
                       While index < lines.Count AndAlso y + lines(index).Key.GetHeight(e.Graphics) <= e.MarginBounds.Bottom
                           e.Graphics.DrawString(lines(index).Value, lines(index).Key, Brushes.Black, e.MarginBounds.Left, y)
                           y += lines(index).Key.GetHeight(e.Graphics)
                           index += 1
                       End While
                       e.HasMorePages = index < lines.Count
                   End Sub
        End Function
    End Class

    Public Class DailyPrintStyle
        Inherits SchedulerPrintStyle

        Public Sub New()
            MyBase.New(SchedulerPrintStyleKind.Daily, 1)
        End Sub

        Public ReadOnly Property PrintTime As New TimeOfDayInterval(TimeSpan.FromHours(7), TimeSpan.FromHours(19))
        Public Property UseActiveViewTimeScale As Boolean

        Protected Overrides Function Prints(ByVal apt As Appointment, ByVal day As Date) As Boolean
            Return apt.End > day + PrintTime.Start AndAlso apt.Start < day + PrintTime.End
        End Function
    End Class

    Public Class WeeklyPrintStyle
        Inherits SchedulerPrintStyle

        Public Sub New()
            MyBase.New(SchedulerPrintStyleKind.Weekly, 7)
        End Sub
    End Class

    Public Class MonthlyPrintStyle
        Inherits SchedulerPrintStyle

        Public Sub New()
            MyBase.New(SchedulerPrintStyleKind.Monthly, 28)
        End Sub
    End Class

    Public Class TriFoldPrintStyle
        Inherits SchedulerPrintStyle

        Public Sub New()
            MyBase.New(SchedulerPrintStyleKind.TriFold, 1)
        End Sub
    End Class

    Public Class CalendarDetailsPrintStyle
        Inherits SchedulerPrintStyle

        Public Sub New()
            MyBase.New(SchedulerPrintStyleKind.CalendarDetails, 1)
        End Sub
    End Class

    Public Class MemoPrintStyle
        Inherits SchedulerPrintStyle

        Public Sub New()
            MyBase.New(SchedulerPrintStyleKind.Memo, 1)
        End Sub
    End Class

    Public Class SchedulerPrintStyleCollection
        Inherits Collection(Of SchedulerPrintStyle)

        ' The style of the kind; one is made when none was added.
        Default Public Overloads ReadOnly Property Item(ByVal kind As SchedulerPrintStyleKind) As SchedulerPrintStyle
            Get
                If kind = SchedulerPrintStyleKind.Default Then kind = SchedulerPrintStyleKind.Daily
                Dim style As SchedulerPrintStyle = Me.FirstOrDefault(Function(s) s.Kind = kind)
                If style Is Nothing Then
                    Select Case kind
                        Case SchedulerPrintStyleKind.Daily : style = New DailyPrintStyle()
                        Case SchedulerPrintStyleKind.Weekly : style = New WeeklyPrintStyle()
                        Case SchedulerPrintStyleKind.Monthly : style = New MonthlyPrintStyle()
                        Case SchedulerPrintStyleKind.TriFold : style = New TriFoldPrintStyle()
                        Case SchedulerPrintStyleKind.CalendarDetails : style = New CalendarDetailsPrintStyle()
                        Case Else : style = New MemoPrintStyle()
                    End Select
                    Add(style)
                End If
                Return style
            End Get
        End Property

        ' Each style's range and header settings, under the application's name.
        Public Sub ToXml(ByVal fileName As String, ByVal appName As String)
            Dim root As New XElement("PrintStyles", New XAttribute("Application", appName))
            For Each s As SchedulerPrintStyle In Me
                root.Add(New XElement("Style", New XAttribute("Kind", s.Kind), New XAttribute("DisplayName", s.DisplayName),
                    New XAttribute("CalendarHeaderVisible", s.CalendarHeaderVisible), New XAttribute("UseDefaultRange", s.UseDefaultRange),
                    New XAttribute("StartRangeDate", s.StartRangeDate), New XAttribute("EndRangeDate", s.EndRangeDate)))
            Next
            root.Save(fileName)
        End Sub

        Public Sub FromXml(ByVal fileName As String, ByVal appName As String)
            For Each e As XElement In XElement.Load(fileName).Elements("Style")
                Dim s As SchedulerPrintStyle = Item(CType([Enum].Parse(GetType(SchedulerPrintStyleKind), CStr(e.Attribute("Kind"))), SchedulerPrintStyleKind))
                s.DisplayName = CStr(e.Attribute("DisplayName"))
                s.CalendarHeaderVisible = CBool(e.Attribute("CalendarHeaderVisible"))
                s.UseDefaultRange = CBool(e.Attribute("UseDefaultRange"))
                s.StartRangeDate = CDate(e.Attribute("StartRangeDate"))
                s.EndRangeDate = CDate(e.Attribute("EndRangeDate"))
            Next
        End Sub
    End Class
End Namespace

Namespace DevExpress.XtraScheduler.Forms
    ' Stand-in for the scheduler's page setup window: the active print style's range and the resources tab (its group-by
    ' choice and the active view's grouping), under the names the program looks them up by. OK keeps the style's range.
    Public Class PageSetupForm
        Inherits XtraEditors.XtraForm

        Private ReadOnly _control As SchedulerControl
        Private ReadOnly _start As New XtraEditors.DateEdit() With {.Dock = System.Windows.Forms.DockStyle.Top}
        Private ReadOnly _end As New XtraEditors.DateEdit() With {.Dock = System.Windows.Forms.DockStyle.Top}

        Public Sub New(ByVal control As SchedulerControl)
            _control = control
            Text = "Page Setup"
            Dim tabs As New XtraTab.XtraTabControl() With {.Name = "xtraTabControl", .Dock = System.Windows.Forms.DockStyle.Fill}
            Dim format As New XtraTab.XtraTabPage() With {.Name = "tabPageFormat", .Text = "Format"}
            Dim resources As New XtraTab.XtraTabPage() With {.Name = "tabPageResources", .Text = "Resources"}
            Dim panel As New XtraEditors.PanelControl() With {.Dock = System.Windows.Forms.DockStyle.Fill}
            Dim groupBy As New XtraEditors.ImageComboBoxEdit() With {.Name = "cbgroupby", .Dock = System.Windows.Forms.DockStyle.Top}
            groupBy.Properties.Items.Add(New XtraEditors.Controls.ImageComboBoxItem("None", "None", -1))
            groupBy.Properties.Items.Add(New XtraEditors.Controls.ImageComboBoxItem("Resources", "Resources", -1))
            panel.Controls.Add(New XtraEditors.CheckEdit() With {.Name = "chkUseActiveViewGroupType", .Text = "Use the active view's resource grouping", .Dock = System.Windows.Forms.DockStyle.Top})
            panel.Controls.Add(groupBy)
            panel.Controls.Add(New XtraEditors.LabelControl() With {.Text = "Group by resource:", .Dock = System.Windows.Forms.DockStyle.Top})
            resources.Controls.Add(panel)
            Dim style As Printing.SchedulerPrintStyle = control.ActivePrintStyle
            _start.DateTime = style.StartRangeDate
            _end.DateTime = style.EndRangeDate
            format.Controls.AddRange(New System.Windows.Forms.Control() {_end, _start})
            tabs.TabPages.Add(format)
            tabs.TabPages.Add(resources)
            Dim ok As New XtraEditors.SimpleButton() With {.Text = "OK", .DialogResult = System.Windows.Forms.DialogResult.OK, .Dock = System.Windows.Forms.DockStyle.Bottom}
            Controls.Add(tabs)
            Controls.Add(ok)
            AcceptButton = ok
        End Sub

        Protected Overrides Sub OnFormClosed(ByVal e As System.Windows.Forms.FormClosedEventArgs)
            MyBase.OnFormClosed(e)
            If DialogResult <> System.Windows.Forms.DialogResult.OK Then Return
            Dim style As Printing.SchedulerPrintStyle = _control.ActivePrintStyle
            style.UseDefaultRange = False
            style.StartRangeDate = _start.DateTime
            style.EndRangeDate = _end.DateTime
        End Sub
    End Class
End Namespace
