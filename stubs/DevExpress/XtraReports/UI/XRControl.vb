' Stand-in for the DevExpress.XtraReports.UI controls and bands: each holds what the report designer gives it (place,
' size, text, data bindings, child controls, table rows and cells). Appearance values are kept as given; the renderer
' (XtraReport) reads only text, bindings and place. Borders, Padding, TextAlignment and the like hold XtraPrinting values.
Imports System.Collections.ObjectModel
Imports System.ComponentModel
Imports System.Drawing
Imports System.Drawing.Printing
Imports DevExpress.Utils

Namespace DevExpress.XtraReports.UI
    Public Class XRBinding
        Public Property PropertyName As String
        Public Property DataSource As Object
        Public Property DataMember As String
        Public Property FormatString As String

        Public Sub New(ByVal propertyName As String, ByVal dataSource As Object, ByVal dataMember As String, Optional ByVal formatString As String = Nothing)
            Me.PropertyName = propertyName
            Me.DataSource = dataSource
            Me.DataMember = dataMember
            Me.FormatString = formatString
        End Sub
    End Class

    Public Class XRBindingCollection
        Inherits Collection(Of XRBinding)

        Public Sub AddRange(ByVal items As XRBinding())
            For Each b As XRBinding In items
                Add(b)
            Next
        End Sub

        Default Public Overloads ReadOnly Property Item(ByVal propertyName As String) As XRBinding
            Get
                Return Me.FirstOrDefault(Function(b) String.Equals(b.PropertyName, propertyName, StringComparison.OrdinalIgnoreCase))
            End Get
        End Property
    End Class

    Public Class XRControlCollection
        Inherits Collection(Of XRControl)

        Private ReadOnly _owner As XRControl

        Public Sub New(ByVal owner As XRControl)
            _owner = owner
        End Sub

        ' An item added here has the owner as its Parent.
        Protected Overrides Sub InsertItem(ByVal index As Integer, ByVal item As XRControl)
            item.Parent = _owner
            MyBase.InsertItem(index, item)
        End Sub

        Public Sub AddRange(ByVal items As XRControl())
            For Each c As XRControl In items
                Add(c)
            Next
        End Sub
    End Class

    ' The script names the designer sets (scripts are not run).
    Public Class XRControlScripts
        Public Property OnBeforePrint As String
        Public Property OnAfterPrint As String
    End Class

    Public Class StylePriority
        Public Property UseFont As Boolean = True
        Public Property UseBorders As Boolean = True
        Public Property UsePadding As Boolean = True
        Public Property UseTextAlignment As Boolean = True
        Public Property UseBorderColor As Boolean = True
        Public Property UseForeColor As Boolean = True
        Public Property UseBackColor As Boolean = True
    End Class

    ' The style a control takes from its parent's style sheet.
    Public Class XRControlStyles
        Public Property Style As XRControlStyle
    End Class

    Public Class XRSummary
        Public Property FormatString As String
        Public Property IgnoreNullValues As Boolean
        ''' <summary>
        ''' Running is an Object here rather than a SummaryRunning, and this XRSummary has no Func
        ''' property, unlike DevExpress, where Func chooses the summary kind (sum, count, average
        ''' and the like); the renderer in XtraReport only ever sums the bound column when Running
        ''' is set to anything other than None.
        ''' </summary>
        Public Property Running As Object
    End Class

    Public Class XRControl
        Inherits Component
        Implements ISupportInitialize

        Public Property Name As String
        Public Property Text As String = ""
        Public Property Visible As Boolean = True
        Public Property Dpi As Single = 100
        Public Property LocationFloat As PointFloat
        Public Property SizeF As SizeF
        Public Property Font As Font
        Public Property ForeColor As Color
        Public Property BackColor As Color
        Public Property BorderColor As Color
        Public Property BorderWidth As Single
        ''' <summary>
        ''' Borders, Padding and TextAlignment are typed Object here, so any value is kept without a
        ''' type check, while DevExpress types them as BorderSide, PaddingInfo and TextAlignment.
        ''' </summary>
        Public Property Borders As Object
        Public Property Padding As Object
        Public Property TextAlignment As Object
        Public Property StyleName As String
        Public Property EvenStyleName As String
        Public Property OddStyleName As String
        Public Property CanGrow As Boolean = True
        Public Property CanShrink As Boolean
        Public Property Multiline As Boolean
        Public Property WordWrap As Boolean = True
        Public Property KeepTogether As Boolean
        Public Property AnchorVertical As Object
        Public Property Weight As Double = 1
        Public Property Tag As Object = ""
        Public Property Parent As XRControl
        Public ReadOnly Property StylePriority As New StylePriority()
        Public ReadOnly Property ParentStyleUsing As New StylePriority()
        Public ReadOnly Property Styles As New XRControlStyles()
        Public ReadOnly Property Scripts As New XRControlScripts()
        Public ReadOnly Property DataBindings As New XRBindingCollection()
        Public ReadOnly Property Controls As New XRControlCollection(Me)
        Public Property Summary As New XRSummary()

        Public Event BeforePrint As PrintEventHandler
        Public Event AfterPrint As EventHandler

        Public Property Location As Point
            Get
                Return New Point(CInt(LocationFloat.X), CInt(LocationFloat.Y))
            End Get
            Set(ByVal value As Point)
                LocationFloat = New PointFloat(value.X, value.Y)
            End Set
        End Property

        Public Property Size As Size
            Get
                Return Size.Round(SizeF)
            End Get
            Set(ByVal value As Size)
                SizeF = value
            End Set
        End Property

        Public Property HeightF As Single
            Get
                Return SizeF.Height
            End Get
            Set(ByVal value As Single)
                SizeF = New SizeF(SizeF.Width, value)
            End Set
        End Property

        Public Property Height As Integer
            Get
                Return CInt(HeightF)
            End Get
            Set(ByVal value As Integer)
                HeightF = value
            End Set
        End Property

        Public Property WidthF As Single
            Get
                Return SizeF.Width
            End Get
            Set(ByVal value As Single)
                SizeF = New SizeF(value, SizeF.Height)
            End Set
        End Property

        ' Raises BeforePrint; False when a handler cancels the control's printing.
        Protected Friend Overridable Function OnBeforePrint() As Boolean
            Dim e As New PrintEventArgs()
            RaiseEvent BeforePrint(Me, e)
            Return Not e.Cancel
        End Function

        Protected Friend Overridable Sub OnAfterPrint()
            RaiseEvent AfterPrint(Me, EventArgs.Empty)
        End Sub

        ' Moves the control last among its parent's controls, on top of the others.
        Public Sub BringToFront()
            If Parent IsNot Nothing AndAlso Parent.Controls.Remove(Me) Then Parent.Controls.Add(Me)
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class XRLabel
        Inherits XRControl
    End Class

    Public Class XRCheckBox
        Inherits XRControl

        Public Property Checked As Boolean
    End Class

    Public Class XRPanel
        Inherits XRControl
    End Class

    Public Class XRLine
        Inherits XRControl

        Public Property LineStyle As Drawing2D.DashStyle
        Public Property LineWidth As Integer = 1
        Public Property LineDirection As Object
    End Class

    Public Class XRShape
        Inherits XRControl

        Public Property Shape As Object
        Public Property Angle As Integer
    End Class

    Public Class XRPictureBox
        Inherits XRControl

        Public Property Image As Image
        Public Property ImageUrl As String
        ''' <summary>
        ''' Sizing is an Object here, where DevExpress types it as ImageSizeMode, so any value is
        ''' accepted and kept as given.
        ''' </summary>
        Public Property Sizing As Object
    End Class

    Public Class XRPageInfo
        Inherits XRControl

        Public Property Format As String
        Public Property PageInfo As Object
    End Class

    ' A string a report designer keeps in its resources (a rich-text box's RTF).
    <Serializable()>
    Public Class SerializableString
        Public Property Value As String
    End Class

    ' A rich-text box; its text is the RTF given (SerializableRtfString, RtfText or Rtf).
    Public Class XRRichText
        Inherits XRControl

        Public Property Rtf As String
        Public Property RtfText As SerializableString
            Get
                Return New SerializableString With {.Value = Rtf}
            End Get
            Set(ByVal value As SerializableString)
                Rtf = If(value Is Nothing, Nothing, value.Value)
            End Set
        End Property
        Public Property SerializableRtfString As String
            Get
                Return Rtf
            End Get
            Set(ByVal value As String)
                Rtf = value
            End Set
        End Property
    End Class

    Public Class XRTableCell
        Inherits XRControl
    End Class

    Public Class XRTableCellCollection
        Inherits Collection(Of XRTableCell)

        Private ReadOnly _owner As XRControl

        Public Sub New(ByVal owner As XRControl)
            _owner = owner
        End Sub

        ' An item added here has the owner as its Parent.
        Protected Overrides Sub InsertItem(ByVal index As Integer, ByVal item As XRTableCell)
            item.Parent = _owner
            MyBase.InsertItem(index, item)
        End Sub

        Public Sub AddRange(ByVal items As XRTableCell())
            For Each c As XRTableCell In items
                Add(c)
            Next
        End Sub
    End Class

    Public Class XRTableRow
        Inherits XRControl

        Public ReadOnly Property Cells As New XRTableCellCollection(Me)
    End Class

    Public Class XRTableRowCollection
        Inherits Collection(Of XRTableRow)

        Private ReadOnly _owner As XRControl

        Public Sub New(ByVal owner As XRControl)
            _owner = owner
        End Sub

        ' An item added here has the owner as its Parent.
        Protected Overrides Sub InsertItem(ByVal index As Integer, ByVal item As XRTableRow)
            item.Parent = _owner
            MyBase.InsertItem(index, item)
        End Sub

        Public Sub AddRange(ByVal items As XRTableRow())
            For Each r As XRTableRow In items
                Add(r)
            Next
        End Sub

        Public ReadOnly Property FirstRow As XRTableRow
            Get
                Return If(Count = 0, Nothing, Me(0))
            End Get
        End Property

        Public ReadOnly Property LastRow As XRTableRow
            Get
                Return If(Count = 0, Nothing, Me(Count - 1))
            End Get
        End Property
    End Class

    Public Class XRTable
        Inherits XRControl

        Public ReadOnly Property Rows As New XRTableRowCollection(Me)

        ' A new row below the given one, with as many cells, of the same weights.
        Public Function InsertRowBelow(ByVal row As XRTableRow) As XRTableRow
            Dim newRow As New XRTableRow()
            For Each cell As XRTableCell In row.Cells
                newRow.Cells.Add(New XRTableCell() With {.Weight = cell.Weight})
            Next
            Rows.Insert(Rows.IndexOf(row) + 1, newRow)
            Return newRow
        End Function

        ' Layout is not computed by this stand-in; suspending and resuming it changes nothing.
        Public Sub SuspendLayout()
        End Sub

        Public Sub ResumeLayout()
        End Sub
    End Class

    Public Class XRControlStyle
        Inherits XRControl

        Public Property DateTime As Date
    End Class

    Public Class XRControlStyleSheet
        Inherits Collection(Of XRControlStyle)

        Public Sub AddRange(ByVal items As XRControlStyle())
            For Each s As XRControlStyle In items
                Add(s)
            Next
        End Sub
    End Class

    Public Class FormattingRule
        Public Property Name As String
        Public Property DataSource As Object
        Public Property DataMember As String
        Public Property Condition As String
    End Class

    Public Class FormattingRuleSheet
        Inherits Collection(Of FormattingRule)

        Public Sub AddRange(ByVal items As FormattingRule())
            For Each r As FormattingRule In items
                Add(r)
            Next
        End Sub
    End Class

    Public Enum XRColumnSortOrder
        None
        Ascending
        Descending
    End Enum

    Public Enum SummaryRunning
        None
        Group
        Page
        Report
    End Enum

    Public Enum ReportUnit
        HundredthsOfAnInch
        TenthsOfAMillimeter
    End Enum

    Public Enum GroupFooterUnion
        None
        WithLastDetail
    End Enum

    <Flags()>
    Public Enum VerticalAnchorStyles
        None = 0
        Top = 1
        Bottom = 2
    End Enum

    Public Class GroupField
        Public Property FieldName As String
        Public Property SortOrder As Object

        Public Sub New()
        End Sub

        Public Sub New(ByVal fieldName As String, Optional ByVal sortOrder As Object = Nothing)
            Me.FieldName = fieldName
            Me.SortOrder = sortOrder
        End Sub
    End Class

    Public Class GroupFieldCollection
        Inherits Collection(Of GroupField)

        Public Sub AddRange(ByVal items As GroupField())
            For Each g As GroupField In items
                Add(g)
            Next
        End Sub
    End Class

    Public MustInherit Class Band
        Inherits XRControl

        Public ReadOnly Property SortFields As New GroupFieldCollection()
        Public ReadOnly Property GroupFields As New GroupFieldCollection()
        Public Property Level As Integer
        Public Property GroupUnion As Object
        Public Property RepeatEveryPage As Boolean
    End Class

    Public Class BandCollection
        Inherits Collection(Of Band)

        Public Sub AddRange(ByVal items As Band())
            For Each b As Band In items
                Add(b)
            Next
        End Sub
    End Class

    Public Class DetailBand
        Inherits Band
    End Class

    Public Class TopMarginBand
        Inherits Band
    End Class

    Public Class BottomMarginBand
        Inherits Band
    End Class

    Public Class PageHeaderBand
        Inherits Band
    End Class

    Public Class PageFooterBand
        Inherits Band
    End Class

    Public Class ReportHeaderBand
        Inherits Band
    End Class

    Public Class ReportFooterBand
        Inherits Band
    End Class

    Public Class GroupHeaderBand
        Inherits Band
    End Class

    Public Class GroupFooterBand
        Inherits Band
    End Class

    Public Class ReportPrintOptions
        ''' <summary>
        ''' The renderer in XtraReport never reads this flag, so a detail report is laid out the
        ''' same whether it is True or False; in DevExpress, False skips a detail report whose data
        ''' source has no rows.
        ''' </summary>
        Public Property PrintOnEmptyDataSource As Boolean = True
    End Class

    ' A nested report over its own data (DataSource, DataMember) with bands of its own.
    Public Class DetailReportBand
        Inherits Band

        Public ReadOnly Property Bands As New BandCollection()
        Public Property DataSource As Object
        Public Property DataMember As String
        Public ReadOnly Property ReportPrintOptions As New ReportPrintOptions()
    End Class
End Namespace

Namespace DevExpress.XtraReports
    Public Enum ScriptLanguage
        CSharp
        VisualBasic
        JScript
    End Enum
End Namespace
