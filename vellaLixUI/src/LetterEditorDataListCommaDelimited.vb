' Builds a comma-separated list from the first column of an XPView's records, for use in a
' rich-text letter. The constructor stores the title, editor, view and a document range.
' CreateTable takes the start of that range and passes it to FillTable, which returns the joined
' text as a String without inserting anything into the document.
Imports DevExpress.XtraRichEdit ', tables generic normal..
Imports DevExpress.XtraRichEdit.API.Native
Imports DevExpress.Office.API.Internal
Imports DevExpress.XtraRichEdit.Services
Imports System.Drawing.Printing
Imports System.Data.SqlClient
Imports System.Data.Sql
Imports DevExpress.Utils
Imports DevExpress.Xpo

'-------------------------------------------------------------------------------------------------------
Public Class LetterEditorDataListCommaDelimited
    Private _Title As String
    Private _currentRange As DocumentRange

    Public Property CurrentRange() As DocumentRange
        Get
            Return _currentRange
        End Get
        Set(ByVal value As DocumentRange)
            _currentRange = value
        End Set
    End Property
    Public Property Title() As String
        Get
            Return _Title
        End Get
        Set(ByVal value As String)
            _Title = value
        End Set
    End Property
    '-----------------------------------------------------------------------------------------
    Public Sub New(ByVal title As String, ByVal theEditor As RichEditControl, ByVal view As XPView, ByVal rangeCurrent As DocumentRange)
        Me.Title = title

        Editor = theEditor
        TableData = view
        ' Of this range, only Start is read later, by CreateTable.
        CurrentRange = rangeCurrent


    End Sub
    '-------------------------------------------------------------------------------------------------------
    Public Function CreateTable() As String

        Dim doc As Document = Editor.Document
        Dim pos As DevExpress.XtraRichEdit.API.Native.DocumentPosition = CurrentRange.Start

        Return FillTable(pos)

    End Function
    Private _CurrentPos As DocumentPosition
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
    Property CurrentPos() As DevExpress.XtraRichEdit.API.Native.DocumentPosition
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
    Public Function FillTable(pos As DevExpress.XtraRichEdit.API.Native.DocumentPosition) As String
        Dim newPos As DevExpress.XtraRichEdit.API.Native.DocumentPosition
        Dim strData As String = String.Empty

        newPos = pos
        strData = String.Empty
        ' Each record contributes only its first column value, at index 0.
        For index As Integer = 0 To TableData.Count - 1

            ' The first record adds no separator, and later ones are prefixed with ", ". A null
            ' later value adds nothing, separator included. For example, values A, Nothing, C give
            ' "A, C", while Nothing followed by B gives ", B".
            If index = 0 Then
                strData &= If(TableData(index)(0) Is Nothing, "", TableData(index)(0).ToString())
            Else


                strData &= If(TableData(index)(0) Is Nothing, "", String.Format(", {0}", TableData(index)(0)))

            End If

        Next

        ' An empty view returns an empty string.
        Return strData
    End Function


End Class
