' Stand-in for the DevExpress.XtraRichEdit.API.Native tables and table styles: a table's rows and cells are ranges of the
' document's text (cells separated by tabs, each row ended by a line break); borders, colours and heights are held as given.
Imports System.Collections.ObjectModel
Imports System.Drawing

Namespace DevExpress.XtraRichEdit.API.Native
    Public Enum TableBorderLineStyle
        None
        [Single]
        Thick
        [Double]
        Dotted
        Dashed
    End Enum

    Public Enum TableCellVerticalAlignment
        Top
        Center
        Bottom
    End Enum

    Public Enum HeightType
        Auto
        AtLeast
        Exact
    End Enum

    Public Enum AutoFitBehaviorType
        AutoFitToContents
        AutoFitToWindow
        FixedColumnWidth
    End Enum

    Public Class TableBorder
        Public Property LineColor As Color
        Public Property LineStyle As TableBorderLineStyle
        Public Property LineThickness As Single
    End Class

    Public Class TableBorders
        Public ReadOnly Property Top As New TableBorder()
        Public ReadOnly Property Bottom As New TableBorder()
        Public ReadOnly Property Left As New TableBorder()
        Public ReadOnly Property Right As New TableBorder()
        Public ReadOnly Property InsideHorizontalBorder As New TableBorder()
        Public ReadOnly Property InsideVerticalBorder As New TableBorder()
    End Class

    Public Class TableStyle
        Inherits ParagraphStyle

        Public Shadows Property Parent As TableStyle
        Public ReadOnly Property TableBorders As New TableBorders()
        Public Property CellBackgroundColor As Color
        Public Property TableBackgroundColor As Color
        Public Property VerticalAlignment As TableCellVerticalAlignment
    End Class

    Public Class TableStyleCollection
        Inherits Collection(Of TableStyle)

        Public Function CreateNew() As TableStyle
            Return New TableStyle()
        End Function

        Default Public Overloads ReadOnly Property Item(ByVal name As String) As TableStyle
            Get
                Return Me.FirstOrDefault(Function(s) s.Name = name)
            End Get
        End Property
    End Class

    Public Class TableCell
        Public ReadOnly Property Range As DocumentRange
        Public ReadOnly Property Borders As New TableBorders()
        Public Property VerticalAlignment As TableCellVerticalAlignment
        Public Property BackgroundColor As Color

        Friend Sub New(ByVal range As DocumentRange)
            Me.Range = range
        End Sub
    End Class

    Public Class TableRow
        Public ReadOnly Property Cells As New List(Of TableCell)()
        Public Property Height As Single
        Public Property HeightType As HeightType

        Public ReadOnly Property Range As DocumentRange
            Get
                Return New DocumentRange(Cells.First().Range.Start, Cells.Last().Range.End)
            End Get
        End Property
    End Class

    Public Class TableRowCollection
        Inherits ReadOnlyCollection(Of TableRow)

        Private ReadOnly _table As Table

        Friend Sub New(ByVal table As Table, ByVal rows As IList(Of TableRow))
            MyBase.New(rows)
            _table = table
        End Sub

        Public ReadOnly Property First As TableRow
            Get
                Return Me(0)
            End Get
        End Property

        Public ReadOnly Property Last As TableRow
            Get
                Return Me(Count - 1)
            End Get
        End Property

        ' Adds an empty row after the last one.
        Public Function Append() As TableRow
            Return _table.AddRow(Last.Range.End.Offset + 1)
        End Function
    End Class

    Public Class Table
        Private ReadOnly _document As Document
        Private ReadOnly _rowList As New List(Of TableRow)()
        Private ReadOnly _columns As Integer

        Public Property Style As TableStyle
        Public Property TopPadding As Single
        Public Property BottomPadding As Single
        Public Property LeftPadding As Single
        Public Property RightPadding As Single
        Public ReadOnly Property Rows As TableRowCollection

        Friend Sub New(ByVal document As Document, ByVal offset As Integer, ByVal rows As Integer, ByVal columns As Integer)
            _document = document
            _columns = columns
            Me.Rows = New TableRowCollection(Me, _rowList)
            For i As Integer = 0 To rows - 1
                offset = AddRow(offset).Range.End.Offset + 1
            Next
        End Sub

        ' Writes an empty row (columns - 1 tabs and a line break) at the offset.
        Friend Function AddRow(ByVal offset As Integer) As TableRow
            _document.InsertAt(offset, New String(ControlChars.Tab, _columns - 1) & vbLf)
            Dim row As New TableRow()
            For c As Integer = 0 To _columns - 1
                row.Cells.Add(New TableCell(_document.CreateRange(offset + c, 0)))
            Next
            _rowList.Add(row)
            Return row
        End Function

        Default Public ReadOnly Property Item(ByVal row As Integer, ByVal column As Integer) As TableCell
            Get
                Return _rowList(row).Cells(column)
            End Get
        End Property

        Public ReadOnly Property Range As DocumentRange
            Get
                Return New DocumentRange(Rows.First.Range.Start, Rows.Last.Range.End)
            End Get
        End Property

        ''' <summary>
        ''' Does nothing here. In DevExpress, BeginUpdate holds back the table's layout until the
        ''' matching EndUpdate; here each change to the table applies at once.
        ''' </summary>
        Public Sub BeginUpdate()
        End Sub

        Public Sub EndUpdate()
        End Sub
    End Class

    Public Class TableCollection
        Inherits ReadOnlyCollection(Of Table)

        Private ReadOnly _document As Document

        Friend Sub New(ByVal document As Document)
            MyBase.New(New List(Of Table)())
            _document = document
        End Sub

        ''' <summary>
        ''' The autoFit argument is ignored here. DevExpress sizes the new table's columns by it: to
        ''' contents, to the window, or as fixed widths.
        ''' </summary>
        Public Function Add(ByVal pos As DocumentPosition, ByVal rows As Integer, ByVal columns As Integer, Optional ByVal autoFit As AutoFitBehaviorType = AutoFitBehaviorType.AutoFitToContents) As Table
            Dim offset As Integer = pos.Offset
            If offset > 0 AndAlso _document.Text(offset - 1) <> ControlChars.Lf Then
                _document.InsertAt(offset, vbLf)
                offset += 1
            End If
            Dim t As New Table(_document, offset, rows, columns)
            Items.Add(t)
            Return t
        End Function
    End Class
End Namespace
