' Stand-in for DevExpress.XtraGrid's card, layout and banded views: column views the grid shows as it shows a GridView
' (one grid column per visible column); cards, layout fields and bands are plain holders of what the designer sets.
Imports System.Collections.ObjectModel
Imports System.Drawing
Imports DevExpress.XtraGrid.Columns

Namespace DevExpress.XtraGrid.Views.Card
    ''' <summary>
    ''' All these option holders only keep what is set; nothing in this file reads or acts on any
    ''' value.
    ''' </summary>
    Public Class CardOptionsView
        Public Property ShowQuickCustomizeButton As Boolean = True
        Public Property ShowCardCaption As Boolean = True
        Public Property ShowLines As Boolean = True
        Public Property ShowEmptyFields As Boolean = True
        Public Property ShowFieldHints As Boolean = True
        Public Property ShowLineForEmptyCard As Boolean
        Public Property ShowCardExpandButton As Boolean = True
        Public Property ShowFilterPanelMode As Base.ShowFilterPanelMode
        Public Property AnimationType As Base.GridAnimationType
    End Class

    Public Class CardOptionsBehavior
        Public Property Editable As Boolean = True
        Public Property AutoHorzWidth As Boolean
        Public Property FieldAutoHeight As Boolean
        Public Property AllowExpandCollapse As Boolean = True
        Public Property CacheValuesOnRowUpdating As Integer
        Public Property AutoFocusNewCard As Boolean
        Public Property UseTabKey As Boolean
    End Class

    ''' <summary>
    ''' Derives from GridView in this stub, unlike DevExpress, where CardView derives from
    ''' ColumnView, so here a CardView also passes as a GridView.
    ''' </summary>
    Public Class CardView
        Inherits Grid.GridView
        Public Property CardCaptionFormat As String
        Public Property CardWidth As Integer = 200
        Public Property MaximumCardColumns As Integer = -1
        Public Property MaximumCardRows As Integer = -1
        Public Property VertScrollVisibility As Integer
        Public Property FocusedCardTopFieldIndex As Integer
        Public Shadows ReadOnly Property OptionsView As New CardOptionsView()
        Public Shadows ReadOnly Property OptionsBehavior As New CardOptionsBehavior()
        Public Event CustomDrawCardFieldValue As Base.RowCellCustomDrawEventHandler
    End Class
End Namespace

Namespace DevExpress.XtraGrid.Views.Layout
    Public Enum LayoutViewMode
        SingleRecord
        Row
        Column
        MultiRow
        MultiColumn
        Carousel
    End Enum

    Public Enum LayoutCardArrangeRule
        ShowWholeCards
        AllowPartialCards
    End Enum

    Public Enum SortFilterButtonShowMode
        [Default]
        Nowhere
        InFieldCaption
        InFieldValue
    End Enum

    Public Class LayoutViewField
        Inherits XtraLayout.LayoutControlItem
        Public Property ColumnName As String
        Public Property EditorPreferredWidth As Integer
    End Class

    Public Class LayoutViewCard
        Inherits XtraLayout.LayoutControlGroup
        Public Property ExpandButtonLocation As Integer
        Public Property GroupBordersVisible As Boolean = True
    End Class

    Public Class LayoutViewOptionsView
        Public Property ShowCardCaption As Boolean = True
        Public Property ShowHeaderPanel As Boolean = True
        ''' <summary>
        ''' ViewMode, CardsAlignment and CardArrangeRule are plain Integers in this stub, unlike
        ''' DevExpress, where they take LayoutViewMode, CardsAlignment and LayoutCardArrangeRule
        ''' values.
        ''' </summary>
        Public Property ViewMode As Integer
        Public Property CardsAlignment As Integer
        Public Property ShowCardExpandButton As Boolean = True
        Public Property ShowCardLines As Boolean = True
        Public Property CardArrangeRule As Integer
        Public Property ShowFilterPanelMode As Base.ShowFilterPanelMode
    End Class

    Public Class LayoutViewOptionsBehavior
        Public Property Editable As Boolean = True
        Public Property AllowExpandCollapse As Boolean = True
        Public Property AllowAddRows As Utils.DefaultBoolean
        Public Property AllowDeleteRows As Utils.DefaultBoolean
    End Class

    Public Class LayoutView
        Inherits Base.ColumnView
        Public Property CardMinSize As Size
        Public Property TemplateCard As LayoutViewCard
        Public Property CardCaptionFormat As String
        Public Property CardHorzInterval As Integer
        Public Property CardVertInterval As Integer
        Public ReadOnly Property OptionsView As New LayoutViewOptionsView()
        Public ReadOnly Property OptionsBehavior As New LayoutViewOptionsBehavior()
        Public ReadOnly Property HiddenItems As New XtraLayout.LayoutItemCollection()
        Public ReadOnly Property OptionsItemText As New XtraLayout.OptionsItemText()
    End Class
End Namespace

Namespace DevExpress.XtraGrid.Columns
    Public Class LayoutViewColumn
        Inherits GridColumn
        Public Property LayoutViewField As Views.Layout.LayoutViewField
        Public ReadOnly Property OptionsField As New OptionsField()
    End Class

    Public Class OptionsField
        ''' <summary>
        ''' An Integer in this stub, unlike DevExpress, where it takes SortFilterButtonShowMode
        ''' values.
        ''' </summary>
        Public Property SortFilterButtonShowMode As Integer
        Public Property SortFilterButtonLocation As Integer
    End Class
End Namespace

Namespace DevExpress.XtraGrid.Views.BandedGrid
    Public Class BandedGridColumn
        Inherits GridColumn
        Public Property OwnerBand As GridBand
        Public Property ColVIndex As Integer
        Public Property RowIndex As Integer
        Public Property AutoFillDown As Boolean
    End Class

    Public Class GridBandCollection
        Inherits Collection(Of GridBand)

        Public Sub AddRange(ByVal bands As GridBand())
            For Each b In bands
                Add(b)
            Next
        End Sub
    End Class

    Public Class BandedGridColumnCollection
        Inherits Collection(Of BandedGridColumn)

        Public Sub AddRange(ByVal columns As BandedGridColumn())
            For Each c In columns
                Add(c)
            Next
        End Sub
    End Class

    Public Class GridBand
        Public Property Name As String
        Public Property Caption As String
        Public Property Width As Integer
        Public Property VisibleIndex As Integer
        Public Property Visible As Boolean = True
        ''' <summary>
        ''' Adding a column here leaves its OwnerBand unset, unlike DevExpress, where the band's
        ''' column collection sets it.
        ''' </summary>
        Public ReadOnly Property Columns As New BandedGridColumnCollection()
        Public ReadOnly Property Children As New GridBandCollection()
        Public ReadOnly Property AppearanceHeader As New Utils.AppearanceObject()
    End Class

    Public Class BandedGridView
        Inherits Grid.GridView
        Public ReadOnly Property Bands As New GridBandCollection()
        Public Overloads Property HorzScrollVisibility As Base.ScrollVisibility
    End Class

    Public Class AdvBandedGridView
        Inherits BandedGridView
    End Class
End Namespace
