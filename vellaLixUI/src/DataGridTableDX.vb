' Writes an XPView's records into a RichEditControl document as a titled table, with a header row
' of property names and banded data rows. The constructor stores the editor, the view and the
' insertion position, then builds the shared styles. These are a base table style, a bordered grid
' style that inherits from it, and three LetterEditorTableRowFormatDX objects for header, normal
' and alternate rows, each of which adds a named paragraph style to the document. CreateTable
' inserts the title, adds a one-row table, writes the column names and applies the grid style. It
' then calls FillTable to append one row per record, and ApplyHeaderStyle and
' ApplyAlternateRowStyle to format rows by their position. Styles are fetched back from the
' document by name, so they must be added there before CreateTable runs.
Imports DevExpress.XtraRichEdit ', tables generic normal..
Imports DevExpress.XtraRichEdit.API.Native
Imports DevExpress.Office.API.Internal
Imports DevExpress.XtraRichEdit.Services
Imports System.Drawing.Printing
Imports System.Data.SqlClient
Imports System.Data.Sql
Imports DevExpress.Utils
Imports DevExpress.Xpo
Imports System.Drawing
'-------------------------------------------------------------------------------------------------------
Public Class LetterEditorDataGridTableDX
    ''' <summary>
    ''' Text that CreateTable inserts at CurrentPos just above the table, in bold with the base
    ''' table font.
    ''' </summary>
    Private _Title As String
    Public Property Title() As String
        Get
            Return _Title
        End Get
        Set(ByVal value As String)
            _Title = value
        End Set
    End Property

    '-------------------------------------------------------------------------------------------------------
    Public Sub New(ByVal tableTitle As String, ByVal theEditor As RichEditControl, ByVal view As XPView,
                   ByVal currentPosition As DocumentPosition)
        Title = tableTitle

        Editor = theEditor
        TableData = view
        CurrentPos = currentPosition
        ' Styles are built last because CreateDefaultStyles reads Editor.Document, so Editor must
        ' already be assigned.
        CreateDefaultStyles()


    End Sub
    '-------------------------------------------------------------------------------------------------------
    Private Sub CreateDefaultStyles()
        ' Base style: the grid style below names it as Parent, and CreateTable reuses its font
        ' name and size for the title and for the table text.
        If TableStyleNormal Is Nothing Then
            TableStyleNormal = Editor.Document.TableStyles.CreateNew()

            TableStyleNormal.LineSpacingType = ParagraphLineSpacing.Single

            TableStyleNormal.FontName = "Arial"
            TableStyleNormal.FontSize = 11
            TableStyleNormal.TableBackgroundColor = Color.White
            TableStyleNormal.ForeColor = Color.Black


            TableStyleNormal.Bold = False
            TableStyleNormal.Italic = False
            TableStyleNormal.Alignment = ParagraphAlignment.Left
            TableStyleNormal.VerticalAlignment = TableCellVerticalAlignment.Center
            TableStyleNormal.Name = "Table Style"
            Editor.Document.TableStyles.Add(TableStyleNormal)
        End If
        'Creates styles used to format tables.
        If GridStyle Is Nothing Then
            GridStyle = Editor.Document.TableStyles.CreateNew()
            GridStyle.CellBackgroundColor = Color.Transparent
            GridStyle.VerticalAlignment = TableCellVerticalAlignment.Center
            GridStyle.Name = "Grid Style"

            '' ------- Table --------- 
            GridStyle.Parent = TableStyleNormal

            ' Grid lines: the top border is set to a silver single line first, then its color,
            ' style and thickness are repeated onto the left, right, bottom and both inside
            ' borders so every grid line matches.
            AllBorders = GridStyle.TableBorders
            AllBorders.Top.LineColor = Color.Silver
            AllBorders.Top.LineStyle = TableBorderLineStyle.Single
            AllBorders.Top.LineThickness = 0.05F
            NormalBorder = AllBorders.Top
            AllBorders.Top.LineColor = NormalBorder.LineColor
            AllBorders.Top.LineStyle = NormalBorder.LineStyle

            AllBorders.Top.LineThickness = NormalBorder.LineThickness
            AllBorders.Left.LineColor = NormalBorder.LineColor
            AllBorders.Left.LineStyle = NormalBorder.LineStyle
            AllBorders.Left.LineThickness = NormalBorder.LineThickness
            AllBorders.Right.LineColor = NormalBorder.LineColor
            AllBorders.Right.LineStyle = NormalBorder.LineStyle
            AllBorders.Right.LineThickness = NormalBorder.LineThickness
            AllBorders.Bottom.LineColor = NormalBorder.LineColor
            AllBorders.Bottom.LineStyle = NormalBorder.LineStyle
            AllBorders.Bottom.LineThickness = NormalBorder.LineThickness
            AllBorders.InsideVerticalBorder.LineColor = NormalBorder.LineColor
            AllBorders.InsideVerticalBorder.LineStyle = NormalBorder.LineStyle
            AllBorders.InsideVerticalBorder.LineThickness = NormalBorder.LineThickness
            AllBorders.InsideHorizontalBorder.LineColor = NormalBorder.LineColor
            AllBorders.InsideHorizontalBorder.LineStyle = NormalBorder.LineStyle
            AllBorders.InsideHorizontalBorder.LineThickness = NormalBorder.LineThickness


            ' CreateTable fetches this style again with TableStyles.Item(GridStyle.Name), so the
            ' name set above is the lookup key.
            Editor.Document.TableStyles.Add(GridStyle)

        End If


        If HeaderRowStyle Is Nothing Then
            ' The row-format constructor adds a paragraph style named "Header Row Style" to the
            ' document; the font settings below are made on that same style object, which
            ' ApplyHeaderStyle later fetches by this name.
            HeaderRowStyle = New LetterEditorTableRowFormatDX(Editor, "Header Row Style")

            ' Exact height fixes the header row at 0.35 inch, which is 105 document units at 300
            ' per inch.
            HeaderRowStyle.RowHeight = DevExpress.Office.Utils.Units.InchesToDocumentsF(0.35F)

            HeaderRowStyle.RowHeightType = HeightType.Exact
            HeaderRowStyle.RowBackColor = Color.DodgerBlue
            HeaderRowStyle.ParagraphRowStyle.Bold = True
            HeaderRowStyle.ParagraphRowStyle.FontSize = 14
            HeaderRowStyle.ParagraphRowStyle.Alignment = ParagraphAlignment.Center

            '---------------------------------
            HeaderRowStyle.VerticalAlignment = TableCellVerticalAlignment.Center
            ' Only the header row format sets its own border color here; ApplyHeaderStyle puts
            ' this black line under each header cell.
            HeaderRowStyle.BorderLineThickness = DevExpress.Office.Utils.Units.InchesToDocumentsF(0.0025F)
            HeaderRowStyle.BorderLineColor = Color.Black

        End If


        ' Used for odd table rows, that is the first, third and later odd-numbered records. It
        ' keeps the constructor's transparent 0.0015-inch bottom border and its 0.2-inch
        ' RowHeight, which is still copied to each row along with the Auto height type.
        If NormalRowStyle Is Nothing Then



            ' normal row dont need heading 
            NormalRowStyle = New LetterEditorTableRowFormatDX(Editor, "Normal Row Style")

            NormalRowStyle.RowHeightType = HeightType.Auto
            NormalRowStyle.RowBackColor = Color.OldLace
            NormalRowStyle.ParagraphRowStyle.FontSize = 11
            NormalRowStyle.ParagraphRowStyle.Alignment = ParagraphAlignment.Center

            '---------------------------------
            NormalRowStyle.VerticalAlignment = TableCellVerticalAlignment.Center

        End If


        ' Used for even table rows (second, fourth record and so on). Unlike NormalRowStyle it
        ' sets no font size, and like it, it keeps the constructor's transparent border defaults.
        If AlternateRowStyle Is Nothing Then


            ' Alternate row dont need heading 
            AlternateRowStyle = New LetterEditorTableRowFormatDX(Editor, "Alternate Row Style")

            AlternateRowStyle.RowHeightType = HeightType.Auto
            AlternateRowStyle.RowBackColor = Color.LightSkyBlue
            AlternateRowStyle.ParagraphRowStyle.ForeColor = Color.SaddleBrown
            AlternateRowStyle.ParagraphRowStyle.Alignment = ParagraphAlignment.Center

            '---------------------------------

            AlternateRowStyle.VerticalAlignment = TableCellVerticalAlignment.Center

        End If

    End Sub


    ''' <summary>
    ''' Where CreateTable inserts the title; the table is then added at the end of the title text.
    ''' </summary>
    Private _CurrentPos As DocumentPosition
    ''' <summary>
    ''' Source records: each property becomes a column and each record becomes a row.
    ''' </summary>
    Private _TableData As XPView

    Private _Editor As RichEditControl
    Property Editor() As RichEditControl
        Get
            Return _Editor
        End Get
        Set(ByVal value As RichEditControl)
            _Editor = value
        End Set
    End Property

    '-------------------------------------------------------------------------------------------------------
    Property CurrentPos() As DocumentPosition
        Get
            Return _CurrentPos
        End Get
        Set(ByVal value As DocumentPosition)
            _CurrentPos = value
        End Set
    End Property
    Property TableData() As XPView
        Get
            Return _TableData
        End Get
        Set(ByVal value As XPView)
            _TableData = value
        End Set
    End Property

    '-------------------------------------------------------------------------------------------------------
    Private _TableMaster As Table
    ''' <summary>
    ''' Set by CreateTable to the table it adds. FillTable, ApplyHeaderStyle and
    ''' ApplyAlternateRowStyle all work on it, so they depend on CreateTable having assigned it
    ''' first.
    ''' </summary>
    Public Property TableMaster() As Table
        Get
            Return _TableMaster
        End Get
        Set(ByVal value As Table)
            _TableMaster = value
        End Set
    End Property
    '-------------------------------------------------------------------------------------------------------
    Private _TableStyleNormal As TableStyle
    Public Property TableStyleNormal() As TableStyle
        Get
            Return _TableStyleNormal
        End Get
        Set(ByVal value As TableStyle)
            _TableStyleNormal = value
        End Set
    End Property
    '-------------------------------------------------------------------------------------------------------
    Private _GridStyle As TableStyle
    Public Property GridStyle() As TableStyle
        Get
            Return _GridStyle
        End Get
        Set(ByVal value As TableStyle)
            _GridStyle = value
        End Set
    End Property

    '-------------------------------------------------------------------------------------------------------
    Private _AllBorders As TableBorders
    ''' <summary>
    ''' Holds GridStyle's TableBorders while CreateDefaultStyles sets each border.
    ''' </summary>
    Public Property AllBorders() As DevExpress.XtraRichEdit.API.Native.TableBorders
        Get
            Return _AllBorders
        End Get
        Set(ByVal value As DevExpress.XtraRichEdit.API.Native.TableBorders)
            _AllBorders = value
        End Set
    End Property
    '-------------------------------------------------------------------------------------------------------
    Private _NormalBorder As TableBorder
    ''' <summary>
    ''' The grid's top border, used as the template that the other five grid borders are copied
    ''' from.
    ''' </summary>
    Public Property NormalBorder() As TableBorder
        Get
            Return _NormalBorder
        End Get
        Set(ByVal value As TableBorder)
            _NormalBorder = value
        End Set
    End Property

    Private _NormalRowStyle As LetterEditorTableRowFormatDX
    Private _AlrternateRowStyle As LetterEditorTableRowFormatDX
    Private _HeaderRowStyle As LetterEditorTableRowFormatDX


    ''' <summary>
    ''' Row formats for data rows; ApplyAlternateRowStyle picks between NormalRowStyle and
    ''' AlternateRowStyle by the row index.
    ''' </summary>
    Public Property NormalRowStyle() As LetterEditorTableRowFormatDX
        Get
            Return _NormalRowStyle
        End Get
        Set(ByVal value As LetterEditorTableRowFormatDX)
            _NormalRowStyle = value
        End Set
    End Property

    Public Property AlternateRowStyle() As LetterEditorTableRowFormatDX
        Get
            Return _AlrternateRowStyle
        End Get
        Set(ByVal value As LetterEditorTableRowFormatDX)
            _AlrternateRowStyle = value
        End Set
    End Property

    Public Property HeaderRowStyle() As LetterEditorTableRowFormatDX
        Get
            Return _HeaderRowStyle
        End Get
        Set(ByVal value As LetterEditorTableRowFormatDX)
            _HeaderRowStyle = value
        End Set
    End Property


    '''' table 
    Sub CreateTable()



        'create table master

        Editor.SuspendLayout()
        'create title 
        Dim rng As DocumentRange = Editor.Document.InsertSingleLineText(CurrentPos, Title)
        ' The title's characters take the base table font and size in bold; the table is then
        ' added at rng.End, directly after the title.
        Dim chr As CharacterProperties = Editor.Document.BeginUpdateCharacters(rng)
        chr.FontName = TableStyleNormal.FontName
        chr.FontSize = TableStyleNormal.FontSize
        chr.Bold = True
        Editor.Document.EndUpdateCharacters(chr)
        ' Creates one row with one column per view property. That row becomes the header, and
        ' FillTable appends the data rows beneath it; AutoFitToWindow spreads the columns across
        ' the page width.
        TableMaster = Editor.Document.Tables.Add(rng.[End], 1, TableData.Properties.Count, AutoFitBehaviorType.AutoFitToWindow)
        Try
            ' The table update and the editor layout are both released in Finally, so they end
            ' even if filling or styling throws.
            TableMaster.BeginUpdate()
            ' At this point the table range holds only the header row, so the font set here covers
            ' the header cells.
            Dim CharSetting As DevExpress.XtraRichEdit.API.Native.CharacterProperties = Editor.Document.BeginUpdateCharacters(TableMaster.Range)
            CharSetting.FontSize = TableStyleNormal.FontSize
            CharSetting.FontName = TableStyleNormal.FontName
            Editor.Document.EndUpdateCharacters(CharSetting)

            For i As Integer = 0 To TableData.Properties.Count - 1


                ' Header cell i gets the name of view property i, so header order matches the
                ' column order FillTable writes in.
                Editor.Document.InsertText(TableMaster.Rows.Item(0).Cells.Item(i).Range.Start,
                                        TableData.Properties(i).Name)

            Next

            ' Looked up by name, so this relies on CreateDefaultStyles having added GridStyle to
            ' the document.
            TableMaster.Style = Editor.Document.TableStyles.Item(GridStyle.Name)
            '-----------------------------------
            TableMaster.TopPadding = DevExpress.Office.Utils.Units.InchesToDocumentsF(0.05F)
            ' Together with the top padding just above, every cell gets 0.05 inch (15 document
            ' units) of padding on each side.
            TableMaster.BottomPadding = DevExpress.Office.Utils.Units.InchesToDocumentsF(0.05F)
            TableMaster.RightPadding = DevExpress.Office.Utils.Units.InchesToDocumentsF(0.05F)
            TableMaster.LeftPadding = DevExpress.Office.Utils.Units.InchesToDocumentsF(0.05F)

            '''''' fill up the table with viewdata

            FillTable()

            ' Both styling passes run after FillTable because ApplyAlternateRowStyle walks every
            ' appended row; the header pass touches only row 0.
            ApplyHeaderStyle()

            ApplyAlternateRowStyle()


        Finally
            TableMaster.EndUpdate()
            Editor.ResumeLayout()
        End Try


    End Sub

    ''' <summary>
    ''' Appends one row per view record and writes each value into its cell. The table row index is
    ''' the record index plus one because row 0 is the header. With 2 records and 3 properties the
    ''' table grows from 1 to 3 rows, and cell (2, 1) gets record 1, property 1; with no records
    ''' nothing is appended.
    ''' </summary>
    Sub FillTable()
        Dim strData As String = String.Empty
        Dim clm As Integer = 0
        Dim pos As DevExpress.XtraRichEdit.API.Native.DocumentPosition

        For index As Integer = 0 To TableData.Count - 1
            TableMaster.Rows.Append()

            For indexC As Integer = 0 To TableData.Properties.Count - 1
                pos = TableMaster(index + 1, indexC).Range.Start

                ' A null value becomes an empty cell.
                strData = If(TableData(index)(indexC) Is Nothing, "", TableData(index)(indexC).ToString())

                ' Any column whose name contains "date" in any letter case is formatted as a date,
                ' so "UpdatedBy" matches as well as "StartDate".
                If (TableData.Properties(indexC).Name.ToLower().Contains("date")) Then
                    ' The pattern gives a two-digit day, a two-digit month and a four-digit year,
                    ' and "/" becomes the current culture's date separator. A null value formats
                    ' to an empty string, and a String value prints unchanged because String takes
                    ' no format.
                    Editor.Document.InsertSingleLineText(pos, String.Format("{0:dd/MM/yyyy}", TableData(index)(indexC)))
                Else
                    Editor.Document.InsertSingleLineText(pos, strData)
                End If

            Next


        Next

    End Sub


    ''' <summary>
    ''' Formats row 0 from HeaderRowStyle: its height and height type, then each cell's vertical
    ''' alignment, background and bottom border, then the header paragraph style across the row's
    ''' text.
    ''' </summary>
    Sub ApplyHeaderStyle()
        Dim Doc As Document = Editor.Document



        Dim tableHeaderRowStyle As ParagraphProperties
        Dim headerTable As Table = TableMaster


        headerTable.Rows.First.Height = HeaderRowStyle.RowHeight
        headerTable.Rows.First.HeightType = HeaderRowStyle.RowHeightType
        Dim cell As TableCell

        For Each cell In headerTable.Rows.First.Cells
            cell.VerticalAlignment = HeaderRowStyle.VerticalAlignment
            cell.BackgroundColor = HeaderRowStyle.RowBackColor
            cell.Borders.Bottom.LineThickness = HeaderRowStyle.BorderLineThickness
            cell.Borders.Bottom.LineColor = HeaderRowStyle.BorderLineColor
            cell.Borders.Bottom.LineStyle = HeaderRowStyle.BorderLineStyle

        Next

        tableHeaderRowStyle = Doc.BeginUpdateParagraphs(headerTable.Rows.First.Range)
        ' Fetched by name from the document; the LetterEditorTableRowFormatDX constructor added
        ' the style there under this name.
        tableHeaderRowStyle.Style = Doc.ParagraphStyles.Item(HeaderRowStyle.ParagraphRowStyle.Name)
        Doc.EndUpdateParagraphs(tableHeaderRowStyle)


    End Sub

    ''' <summary>
    ''' Bands the data rows by alternating NormalRowStyle and AlternateRowStyle for height,
    ''' alignment, background, inner bottom borders and paragraph style.
    ''' </summary>
    Sub ApplyAlternateRowStyle()
        Dim Doc As Document = Editor.Document

        Dim dataTable As Table = TableMaster

        ' Starts at 1 to skip the header. Even indexes take AlternateRowStyle and odd ones
        ' NormalRowStyle, so with 3 records rows 1 and 3 are OldLace and row 2 is LightSkyBlue.
        ' With no records the loop does not run.
        For index = 1 To (dataTable.Rows.Count) - 1

            dataTable.Rows(index).Height = If(index Mod 2 = 0, AlternateRowStyle.RowHeight,
                                              NormalRowStyle.RowHeight)
            dataTable.Rows(index).HeightType = If(index Mod 2 = 0, AlternateRowStyle.RowHeightType,
                                                  NormalRowStyle.RowHeightType)

            For cellIndex As Integer = 0 To (dataTable.Rows(index).Cells.Count) - 1

                dataTable.Rows(index).Cells(cellIndex).VerticalAlignment =
                    If(index Mod 2 = 0, AlternateRowStyle.VerticalAlignment, NormalRowStyle.VerticalAlignment)

                dataTable.Rows(index).Cells(cellIndex).BackgroundColor = If(index Mod 2 = 0,
                                                                            AlternateRowStyle.RowBackColor, NormalRowStyle.RowBackColor)


                ' The last row is skipped, so its bottom edge keeps the grid style's silver line;
                ' with 3 records only rows 1 and 2 get the row-style bottom border.
                If index <> (dataTable.Rows.Count) - 1 Then

                    dataTable.Rows(index).Cells(cellIndex).Borders.Bottom.LineThickness =
                        If(index Mod 2 = 0, AlternateRowStyle.BorderLineThickness, NormalRowStyle.BorderLineThickness)
                    dataTable.Rows(index).Cells(cellIndex).Borders.Bottom.LineColor =
                        If(index Mod 2 = 0, AlternateRowStyle.BorderLineColor, NormalRowStyle.BorderLineColor)
                    dataTable.Rows(index).Cells(cellIndex).Borders.Bottom.LineStyle =
                        If(index Mod 2 = 0, AlternateRowStyle.BorderLineStyle, NormalRowStyle.BorderLineStyle)

                End If


            Next

            ' The paragraph style follows the same even/odd rule and is fetched by name from the
            ' document.
            Dim pph As ParagraphProperties = Doc.BeginUpdateParagraphs(dataTable.Rows(index).Range)
            pph.Style = If(index Mod 2 = 0, Doc.ParagraphStyles.Item(AlternateRowStyle.ParagraphRowStyle.Name),
                               Doc.ParagraphStyles.Item(NormalRowStyle.ParagraphRowStyle.Name))
            Doc.EndUpdateParagraphs(pph)



        Next

    End Sub


End Class

''' <summary>
''' Holds one kind of row's formatting for LetterEditorDataGridTableDX: height and height type, back
''' color, vertical alignment, bottom-border settings, and a paragraph style for the row's text.
''' </summary>
Public Class LetterEditorTableRowFormatDX
    Dim _borderLineColor As New System.Drawing.Color
    Private _BorderLineThickness As Single

    Private _RowBackColor As Color
    Private _BorderLineStyle As TableBorderLineStyle
    Private _VerticalAlignment As TableCellVerticalAlignment
    Private _ParagraphRowStyle As ParagraphStyle

    Private _RowHeight As Single
    Private _RowHeightType As HeightType

    Sub New(ByVal theEditor As RichEditControl, ByVal name As String)

        ' The name passed in is the key ApplyHeaderStyle and ApplyAlternateRowStyle use to fetch
        ' this style from the document.
        ParagraphRowStyle = theEditor.Document.ParagraphStyles.CreateNew
        ParagraphRowStyle.Name = name
        ParagraphRowStyle.Bold = False
        ParagraphRowStyle.Italic = False
        ParagraphRowStyle.FontName = "Arial"
        ParagraphRowStyle.ForeColor = Color.Black
        ParagraphRowStyle.Alignment = ParagraphAlignment.Left
        ParagraphRowStyle.LineSpacingType = ParagraphLineSpacing.Single
        ParagraphRowStyle.SpacingAfter = 0
        ParagraphRowStyle.SpacingBefore = 0
        ' The style is added to the document here, before callers change its font settings through
        ' ParagraphRowStyle.
        theEditor.Document.ParagraphStyles.Add(ParagraphRowStyle)
        ' Defaults: the row is at least 0.2 inch (60 document units) high, with a transparent
        ' single bottom border 0.0015 inch thick. CreateDefaultStyles overrides some of these for
        ' each kind of row.
        RowHeight = DevExpress.Office.Utils.Units.InchesToDocumentsF(0.2F)
        RowHeightType = HeightType.AtLeast
        BorderLineStyle = New TableBorderLineStyle()
        BorderLineStyle = TableBorderLineStyle.Single
        BorderLineColor = Color.Transparent

        BorderLineThickness = DevExpress.Office.Utils.Units.InchesToDocumentsF(0.0015F)

    End Sub

    Property ParagraphRowStyle() As ParagraphStyle
        Get
            Return _ParagraphRowStyle
        End Get
        Set(ByVal value As ParagraphStyle)
            _ParagraphRowStyle = value
        End Set
    End Property
    Public Property RowHeight() As Single
        Get
            Return _RowHeight
        End Get
        Set(ByVal value As Single)
            _RowHeight = value
        End Set
    End Property
    Public Property RowHeightType() As HeightType
        Get
            Return _RowHeightType
        End Get
        Set(ByVal value As HeightType)
            _RowHeightType = value
        End Set
    End Property
    Public Property VerticalAlignment() As TableCellVerticalAlignment
        Get
            Return _VerticalAlignment
        End Get
        Set(ByVal value As TableCellVerticalAlignment)
            _VerticalAlignment = value
        End Set
    End Property

    Public Property BorderLineStyle() As TableBorderLineStyle
        Get
            Return _BorderLineStyle
        End Get
        Set(ByVal value As TableBorderLineStyle)
            _BorderLineStyle = value
        End Set
    End Property
    Public Property BorderLineThickness() As Single
        Get
            Return _BorderLineThickness
        End Get
        Set(ByVal value As Single)
            _BorderLineThickness = value
        End Set
    End Property

    Public Property BorderLineColor() As System.Drawing.Color
        Get
            Return _borderLineColor
        End Get
        Set(ByVal value As System.Drawing.Color)
            _borderLineColor = value
        End Set
    End Property


    Public Property RowBackColor() As Color
        Get
            Return _RowBackColor
        End Get
        Set(ByVal value As Color)
            _RowBackColor = value
        End Set
    End Property

End Class
