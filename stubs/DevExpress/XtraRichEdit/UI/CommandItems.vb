' Stand-in for DevExpress.XtraRichEdit.UI, the designer-generated rich-edit command bars and items: each holds only what the designer
' sets (its place on a bar or ribbon, its editor, its gallery); the bars and items are the XtraBars and Ribbon
' stand-ins'. (Written by a generator from the designer code's calls.)
Imports System.ComponentModel
Imports DevExpress.XtraBars
Imports DevExpress.XtraBars.Ribbon

Namespace DevExpress.XtraRichEdit.UI
    ' A rich-edit page the designer gives no caption shows its name (PageLayoutRibbonPage: "Page Layout").
    Public Class RichEditRibbonPage
        Inherits RibbonPage

        Public Sub New()
            ' The caption comes only from the type name: every "RibbonPage" is removed, then a
            ' space is put between each lowercase letter and the capital after it, so
            ' HeaderFooterToolsDesignRibbonPage gets "Header Footer Tools Design". It is set in
            ' the constructor, so any caption the designer assigns afterwards replaces it.
            Text = System.Text.RegularExpressions.Regex.Replace(Me.GetType().Name.Replace("RibbonPage", ""), "(?<=[a-z])(?=[A-Z])", " ")
        End Sub
    End Class

    ' The gallery of a gallery item, with the display options the designer sets.
    Public Class CommandGallery
        Inherits InDropDownGallery

        Public Property AllowHoverImages As Boolean
        Public Property FixedHoverImageSize As Boolean
    End Class

    Public Class AddParagraphsToTableOfContentItem
        Inherits BarSubItem
    End Class

    Public Class AddSpacingAfterParagraphItem
        Inherits BarButtonItem
    End Class

    Public Class AddSpacingBeforeParagraphItem
        Inherits BarButtonItem
    End Class

    Public Class ChangeFloatingObjectAlignmentItem
        Inherits BarSubItem
    End Class

    Public Class ChangeFloatingObjectFillColorItem
        Inherits BarButtonItem
    End Class

    Public Class ChangeFloatingObjectOutlineColorItem
        Inherits BarButtonItem
    End Class

    Public Class ChangeFloatingObjectOutlineWeightItem
        Inherits BarEditItem
    End Class

    Public Class ChangeFloatingObjectTextWrapTypeItem
        Inherits BarSubItem
    End Class

    Public Class ChangeFontBackColorItem
        Inherits BarButtonItem
    End Class

    Public Class ChangeFontColorItem
        Inherits BarButtonItem
    End Class

    Public Class ChangeFontNameItem
        Inherits BarEditItem
    End Class

    Public Class ChangeFontSizeItem
        Inherits BarEditItem
    End Class

    Public Class ChangePageColorItem
        Inherits BarButtonItem
    End Class

    Public Class ChangeParagraphBackColorItem
        Inherits BarButtonItem
    End Class

    Public Class ChangeParagraphLineSpacingItem
        Inherits BarSubItem
    End Class

    Public Class ChangeRangeEditingPermissionsItem
        Inherits BarButtonItem
    End Class

    Public Class ChangeSectionColumnsItem
        Inherits BarSubItem
    End Class

    Public Class ChangeSectionLineNumberingItem
        Inherits BarSubItem
    End Class

    Public Class ChangeSectionPageMarginsItem
        Inherits BarSubItem
    End Class

    Public Class ChangeSectionPageOrientationItem
        Inherits BarSubItem
    End Class

    Public Class ChangeSectionPaperKindItem
        Inherits BarButtonItem
    End Class

    Public Class ChangeTableBorderColorItem
        Inherits BarButtonItem
    End Class

    Public Class ChangeTableBorderLineStyleItem
        Inherits BarEditItem
    End Class

    Public Class ChangeTableBorderLineWeightItem
        Inherits BarEditItem
    End Class

    Public Class ChangeTableBordersItem
        Inherits BarSubItem
    End Class

    Public Class ChangeTableCellsShadingItem
        Inherits BarButtonItem
    End Class

    Public Class ChangeTextCaseItem
        Inherits BarSubItem
    End Class

    Public Class ClearFormattingItem
        Inherits BarButtonItem
    End Class

    Public Class ClipboardRibbonPageGroup
        Inherits RibbonPageGroup
    End Class

    Public Class ClosePageHeaderFooterItem
        Inherits BarButtonItem
    End Class

    Public Class CopyItem
        Inherits BarButtonItem
    End Class

    Public Class CutItem
        Inherits BarButtonItem
    End Class

    Public Class DecreaseIndentItem
        Inherits BarButtonItem
    End Class

    Public Class DeleteTableColumnsItem
        Inherits BarButtonItem
    End Class

    Public Class DeleteTableElementsItem
        Inherits BarSubItem
    End Class

    Public Class DeleteTableItem
        Inherits BarButtonItem
    End Class

    Public Class DeleteTableRowsItem
        Inherits BarButtonItem
    End Class

    Public Class DocumentViewsRibbonPageGroup
        Inherits RibbonPageGroup
    End Class

    Public Class EditPageFooterItem
        Inherits BarButtonItem
    End Class

    Public Class EditPageHeaderItem
        Inherits BarButtonItem
    End Class

    Public Class EditingRibbonPageGroup
        Inherits RibbonPageGroup
    End Class

    Public Class FileNewItem
        Inherits BarButtonItem
    End Class

    Public Class FileOpenItem
        Inherits BarButtonItem
    End Class

    Public Class FileRibbonPage
        Inherits RichEditRibbonPage
    End Class

    Public Class FileSaveAsItem
        Inherits BarButtonItem
    End Class

    Public Class FileSaveItem
        Inherits BarButtonItem
    End Class

    Public Class FindItem
        Inherits BarButtonItem
    End Class

    Public Class FloatingObjectBringForwardItem
        Inherits BarButtonItem
    End Class

    Public Class FloatingObjectBringForwardSubItem
        Inherits BarSubItem
    End Class

    Public Class FloatingObjectBringInFrontOfTextItem
        Inherits BarButtonItem
    End Class

    Public Class FloatingObjectBringToFrontItem
        Inherits BarButtonItem
    End Class

    Public Class FloatingObjectSendBackwardItem
        Inherits BarButtonItem
    End Class

    Public Class FloatingObjectSendBackwardSubItem
        Inherits BarSubItem
    End Class

    Public Class FloatingObjectSendBehindTextItem
        Inherits BarButtonItem
    End Class

    Public Class FloatingObjectSendToBackItem
        Inherits BarButtonItem
    End Class

    Public Class FontRibbonPageGroup
        Inherits RibbonPageGroup
    End Class

    Public Class FontSizeDecreaseItem
        Inherits BarButtonItem
    End Class

    Public Class FontSizeIncreaseItem
        Inherits BarButtonItem
    End Class

    Public Class GalleryChangeStyleItem
        Inherits BarButtonItem

        ''' <summary>
        ''' Each item builds its own gallery when it is constructed and never replaces it. The
        ''' designer can therefore set the gallery's options through this read-only property without
        ''' assigning a new gallery.
        ''' </summary>
        Public ReadOnly Property Gallery As New CommandGallery()
    End Class

    Public Class GoToNextHeaderFooterItem
        Inherits BarButtonItem
    End Class

    Public Class GoToPageFooterItem
        Inherits BarButtonItem
    End Class

    Public Class GoToPageHeaderItem
        Inherits BarButtonItem
    End Class

    Public Class GoToPreviousHeaderFooterItem
        Inherits BarButtonItem
    End Class

    Public Class HeaderFooterRibbonPageGroup
        Inherits RibbonPageGroup
    End Class

    Public Class HeaderFooterToolsDesignCloseRibbonPageGroup
        Inherits RibbonPageGroup
    End Class

    Public Class HeaderFooterToolsDesignNavigationRibbonPageGroup
        Inherits RibbonPageGroup
    End Class

    Public Class HeaderFooterToolsDesignOptionsRibbonPageGroup
        Inherits RibbonPageGroup
    End Class

    Public Class HeaderFooterToolsDesignRibbonPage
        Inherits RichEditRibbonPage

        Public Property MergeOrder As Integer
    End Class

    Public Class HeaderFooterToolsRibbonPageCategory
        Inherits RibbonPageCategory

        ''' <summary>
        ''' In this stub the control is only stored and nothing watches it. In the library, the
        ''' contextual category reacts to the bound rich-edit control, showing while the selection
        ''' is in a header or footer.
        ''' </summary>
        Public Property Control As DevExpress.XtraRichEdit.RichEditControl
        Public Property MergeOrder As Integer
    End Class

    Public Class HomeRibbonPage
        Inherits RichEditRibbonPage

        Public Property MergeOrder As Integer
    End Class

    Public Class IllustrationsRibbonPageGroup
        Inherits RibbonPageGroup
    End Class

    Public Class IncreaseIndentItem
        Inherits BarButtonItem
    End Class

    Public Class InsertBookmarkItem
        Inherits BarButtonItem
    End Class

    Public Class InsertBreakItem
        Inherits BarSubItem
    End Class

    Public Class InsertCaptionPlaceholderItem
        Inherits BarSubItem
    End Class

    Public Class InsertColumnBreakItem
        Inherits BarButtonItem
    End Class

    Public Class InsertEquationsCaptionItems
        Inherits BarSubItem
    End Class

    Public Class InsertFiguresCaptionItems
        Inherits BarSubItem
    End Class

    Public Class InsertFloatingPictureItem
        Inherits BarButtonItem
    End Class

    Public Class InsertHyperlinkItem
        Inherits BarButtonItem
    End Class

    Public Class InsertPageBreakItem
        Inherits BarButtonItem
    End Class

    Public Class InsertPageCountItem
        Inherits BarButtonItem
    End Class

    Public Class InsertPageNumberItem
        Inherits BarButtonItem
    End Class

    Public Class InsertPictureItem
        Inherits BarButtonItem
    End Class

    Public Class InsertRibbonPage
        Inherits RichEditRibbonPage

        Public Property MergeOrder As Integer
    End Class

    Public Class InsertSectionBreakEvenPageItem
        Inherits BarButtonItem
    End Class

    Public Class InsertSectionBreakNextPageItem
        Inherits BarButtonItem
    End Class

    Public Class InsertSectionBreakOddPageItem
        Inherits BarButtonItem
    End Class

    Public Class InsertSymbolItem
        Inherits BarButtonItem
    End Class

    Public Class InsertTableColumnToLeftItem
        Inherits BarButtonItem
    End Class

    Public Class InsertTableColumnToRightItem
        Inherits BarButtonItem
    End Class

    Public Class InsertTableItem
        Inherits BarButtonItem
    End Class

    Public Class InsertTableOfContentsItem
        Inherits BarButtonItem
    End Class

    Public Class InsertTableOfEquationsItems
        Inherits BarSubItem
    End Class

    Public Class InsertTableOfFiguresItems
        Inherits BarSubItem
    End Class

    Public Class InsertTableOfFiguresPlaceholderItem
        Inherits BarSubItem
    End Class

    Public Class InsertTableOfTablesItems
        Inherits BarSubItem
    End Class

    Public Class InsertTableRowAboveItem
        Inherits BarButtonItem
    End Class

    Public Class InsertTableRowBelowItem
        Inherits BarButtonItem
    End Class

    Public Class InsertTablesCaptionItems
        Inherits BarSubItem
    End Class

    Public Class InsertTextBoxItem
        Inherits BarButtonItem
    End Class

    Public Class LinksRibbonPageGroup
        Inherits RibbonPageGroup
    End Class

    Public Class MakeTextLowerCaseItem
        Inherits BarButtonItem
    End Class

    Public Class MakeTextUpperCaseItem
        Inherits BarButtonItem
    End Class

    Public Class MergeTableCellsItem
        Inherits BarButtonItem
    End Class

    Public Class PageBackgroundRibbonPageGroup
        Inherits RibbonPageGroup
    End Class

    Public Class PageLayoutRibbonPage
        Inherits RichEditRibbonPage

        Public Property MergeOrder As Integer
    End Class

    Public Class PageSetupRibbonPageGroup
        Inherits RibbonPageGroup
    End Class

    Public Class PagesRibbonPageGroup
        Inherits RibbonPageGroup
    End Class

    Public Class ParagraphRibbonPageGroup
        Inherits RibbonPageGroup
    End Class

    Public Class PasteItem
        Inherits BarButtonItem
    End Class

    Public Class PasteSpecialItem
        Inherits BarButtonItem
    End Class

    Public Class PrintItem
        Inherits BarButtonItem
    End Class

    Public Class PrintPreviewItem
        Inherits BarButtonItem
    End Class

    Public Class ProtectDocumentItem
        Inherits BarButtonItem
    End Class

    Public Class QuickPrintItem
        Inherits BarButtonItem
    End Class

    Public Class RedoItem
        Inherits BarButtonItem
    End Class

    Public Class RemoveSpacingAfterParagraphItem
        Inherits BarButtonItem
    End Class

    Public Class RemoveSpacingBeforeParagraphItem
        Inherits BarButtonItem
    End Class

    Public Class ReplaceItem
        Inherits BarButtonItem
    End Class

    Public Class ResetTableCellsAllBordersItem
        Inherits BarButtonItem
    End Class

    Public Class SelectTableCellItem
        Inherits BarButtonItem
    End Class

    Public Class SelectTableColumnItem
        Inherits BarButtonItem
    End Class

    Public Class SelectTableElementsItem
        Inherits BarSubItem
    End Class

    Public Class SelectTableItem
        Inherits BarButtonItem
    End Class

    Public Class SelectTableRowItem
        Inherits BarButtonItem
    End Class

    Public Class SetDoubleParagraphSpacingItem
        Inherits BarButtonItem
    End Class

    Public Class SetFloatingObjectBehindTextWrapTypeItem
        Inherits BarButtonItem
    End Class

    Public Class SetFloatingObjectBottomCenterAlignmentItem
        Inherits BarButtonItem
    End Class

    Public Class SetFloatingObjectBottomLeftAlignmentItem
        Inherits BarButtonItem
    End Class

    Public Class SetFloatingObjectBottomRightAlignmentItem
        Inherits BarButtonItem
    End Class

    Public Class SetFloatingObjectInFrontOfTextWrapTypeItem
        Inherits BarButtonItem
    End Class

    Public Class SetFloatingObjectMiddleCenterAlignmentItem
        Inherits BarButtonItem
    End Class

    Public Class SetFloatingObjectMiddleLeftAlignmentItem
        Inherits BarButtonItem
    End Class

    Public Class SetFloatingObjectMiddleRightAlignmentItem
        Inherits BarButtonItem
    End Class

    Public Class SetFloatingObjectSquareTextWrapTypeItem
        Inherits BarButtonItem
    End Class

    Public Class SetFloatingObjectThroughTextWrapTypeItem
        Inherits BarButtonItem
    End Class

    Public Class SetFloatingObjectTightTextWrapTypeItem
        Inherits BarButtonItem
    End Class

    Public Class SetFloatingObjectTopAndBottomTextWrapTypeItem
        Inherits BarButtonItem
    End Class

    Public Class SetFloatingObjectTopCenterAlignmentItem
        Inherits BarButtonItem
    End Class

    Public Class SetFloatingObjectTopLeftAlignmentItem
        Inherits BarButtonItem
    End Class

    Public Class SetFloatingObjectTopRightAlignmentItem
        Inherits BarButtonItem
    End Class

    Public Class SetLandscapePageOrientationItem
        Inherits BarButtonItem
    End Class

    Public Class SetModerateSectionPageMarginsItem
        Inherits BarButtonItem
    End Class

    Public Class SetNarrowSectionPageMarginsItem
        Inherits BarButtonItem
    End Class

    Public Class SetNormalSectionPageMarginsItem
        Inherits BarButtonItem
    End Class

    Public Class SetParagraphHeadingLevelItem
        Inherits BarButtonItem

        Public Property OutlineLevel As Integer
    End Class

    Public Class SetPortraitPageOrientationItem
        Inherits BarButtonItem
    End Class

    Public Class SetSectionLineNumberingContinuousItem
        Inherits BarButtonItem
    End Class

    Public Class SetSectionLineNumberingNoneItem
        Inherits BarButtonItem
    End Class

    Public Class SetSectionLineNumberingRestartNewPageItem
        Inherits BarButtonItem
    End Class

    Public Class SetSectionLineNumberingRestartNewSectionItem
        Inherits BarButtonItem
    End Class

    Public Class SetSectionOneColumnItem
        Inherits BarButtonItem
    End Class

    Public Class SetSectionThreeColumnsItem
        Inherits BarButtonItem
    End Class

    Public Class SetSectionTwoColumnsItem
        Inherits BarButtonItem
    End Class

    Public Class SetSesquialteralParagraphSpacingItem
        Inherits BarButtonItem
    End Class

    Public Class SetSingleParagraphSpacingItem
        Inherits BarButtonItem
    End Class

    Public Class SetWideSectionPageMarginsItem
        Inherits BarButtonItem
    End Class

    Public Class ShowColumnsSetupFormItem
        Inherits BarButtonItem
    End Class

    Public Class ShowDeleteTableCellsFormItem
        Inherits BarButtonItem
    End Class

    Public Class ShowLineNumberingFormItem
        Inherits BarButtonItem
    End Class

    Public Class ShowLineSpacingFormItem
        Inherits BarButtonItem
    End Class

    Public Class ShowPageMarginsSetupFormItem
        Inherits BarButtonItem
    End Class

    Public Class ShowRibbonPageGroup
        Inherits RibbonPageGroup
    End Class

    Public Class ShowSplitTableCellsForm
        Inherits BarButtonItem
    End Class

    Public Class ShowTableOptionsFormItem
        Inherits BarButtonItem
    End Class

    Public Class ShowTablePropertiesFormItem
        Inherits BarButtonItem
    End Class

    Public Class SplitTableItem
        Inherits BarButtonItem
    End Class

    Public Class StylesRibbonPageGroup
        Inherits RibbonPageGroup
    End Class

    Public Class SwitchToDraftViewItem
        Inherits BarCheckItem
    End Class

    Public Class SwitchToPrintLayoutViewItem
        Inherits BarCheckItem
    End Class

    Public Class SwitchToSimpleViewItem
        Inherits BarCheckItem
    End Class

    Public Class SymbolsRibbonPageGroup
        Inherits RibbonPageGroup
    End Class

    Public Class TableAlignmentRibbonPageGroup
        Inherits RibbonPageGroup
    End Class

    Public Class TableCellSizeRibbonPageGroup
        Inherits RibbonPageGroup
    End Class

    Public Class TableDesignRibbonPage
        Inherits RichEditRibbonPage

        Public Property MergeOrder As Integer
    End Class

    Public Class TableDrawBordersRibbonPageGroup
        Inherits RibbonPageGroup
    End Class

    Public Class TableLayoutRibbonPage
        Inherits RichEditRibbonPage

        Public Property MergeOrder As Integer
    End Class

    Public Class TableMergeRibbonPageGroup
        Inherits RibbonPageGroup
    End Class

    Public Class TableRowsAndColumnsRibbonPageGroup
        Inherits RibbonPageGroup
    End Class

    Public Class TableStylesRibbonPageGroup
        Inherits RibbonPageGroup
    End Class

    Public Class TableTableRibbonPageGroup
        Inherits RibbonPageGroup
    End Class

    Public Class TableToolsRibbonPageCategory
        Inherits RibbonPageCategory

        ''' <summary>
        ''' As with the header and footer category, the control is only stored here. The library's
        ''' table tools category shows or hides with the selection in the bound control, and nothing
        ''' here does that.
        ''' </summary>
        Public Property Control As DevExpress.XtraRichEdit.RichEditControl
        Public Property Color As System.Drawing.Color
        Public Property MergeOrder As Integer
    End Class

    Public Class TablesRibbonPageGroup
        Inherits RibbonPageGroup
    End Class

    Public Class TextRibbonPageGroup
        Inherits RibbonPageGroup
    End Class

    Public Class ToggleBulletedListItem
        Inherits BarCheckItem
    End Class

    Public Class ToggleDifferentFirstPageItem
        Inherits BarCheckItem
    End Class

    Public Class ToggleDifferentOddAndEvenPagesItem
        Inherits BarCheckItem
    End Class

    Public Class ToggleFontBoldItem
        Inherits BarCheckItem
    End Class

    Public Class ToggleFontDoubleStrikeoutItem
        Inherits BarCheckItem
    End Class

    Public Class ToggleFontDoubleUnderlineItem
        Inherits BarCheckItem
    End Class

    Public Class ToggleFontItalicItem
        Inherits BarCheckItem
    End Class

    Public Class ToggleFontStrikeoutItem
        Inherits BarCheckItem
    End Class

    Public Class ToggleFontSubscriptItem
        Inherits BarCheckItem
    End Class

    Public Class ToggleFontSuperscriptItem
        Inherits BarCheckItem
    End Class

    Public Class ToggleFontUnderlineItem
        Inherits BarCheckItem
    End Class

    Public Class ToggleLinkToPreviousItem
        Inherits BarCheckItem
    End Class

    Public Class ToggleMultiLevelListItem
        Inherits BarCheckItem
    End Class

    Public Class ToggleNumberingListItem
        Inherits BarCheckItem
    End Class

    Public Class ToggleParagraphAlignmentCenterItem
        Inherits BarCheckItem
    End Class

    Public Class ToggleParagraphAlignmentJustifyItem
        Inherits BarCheckItem
    End Class

    Public Class ToggleParagraphAlignmentLeftItem
        Inherits BarCheckItem
    End Class

    Public Class ToggleParagraphAlignmentRightItem
        Inherits BarCheckItem
    End Class

    Public Class ToggleParagraphSuppressLineNumbersItem
        Inherits BarCheckItem
    End Class

    Public Class ToggleShowHorizontalRulerItem
        Inherits BarCheckItem
    End Class

    Public Class ToggleShowTableGridLinesItem
        Inherits BarCheckItem
    End Class

    Public Class ToggleShowVerticalRulerItem
        Inherits BarCheckItem
    End Class

    Public Class ToggleShowWhitespaceItem
        Inherits BarCheckItem
    End Class

    Public Class ToggleTableAutoFitContentsItem
        Inherits BarCheckItem
    End Class

    Public Class ToggleTableAutoFitItem
        Inherits BarSubItem
    End Class

    Public Class ToggleTableAutoFitWindowItem
        Inherits BarCheckItem
    End Class

    Public Class ToggleTableCellsAllBordersItem
        Inherits BarCheckItem
    End Class

    Public Class ToggleTableCellsBottomBorderItem
        Inherits BarCheckItem
    End Class

    Public Class ToggleTableCellsBottomCenterAlignmentItem
        Inherits BarCheckItem
    End Class

    Public Class ToggleTableCellsBottomLeftAlignmentItem
        Inherits BarCheckItem
    End Class

    Public Class ToggleTableCellsBottomRightAlignmentItem
        Inherits BarCheckItem
    End Class

    Public Class ToggleTableCellsInsideBorderItem
        Inherits BarCheckItem
    End Class

    Public Class ToggleTableCellsInsideHorizontalBorderItem
        Inherits BarCheckItem
    End Class

    Public Class ToggleTableCellsInsideVerticalBorderItem
        Inherits BarCheckItem
    End Class

    Public Class ToggleTableCellsLeftBorderItem
        Inherits BarCheckItem
    End Class

    Public Class ToggleTableCellsMiddleCenterAlignmentItem
        Inherits BarCheckItem
    End Class

    Public Class ToggleTableCellsMiddleLeftAlignmentItem
        Inherits BarCheckItem
    End Class

    Public Class ToggleTableCellsMiddleRightAlignmentItem
        Inherits BarCheckItem
    End Class

    Public Class ToggleTableCellsOutsideBorderItem
        Inherits BarCheckItem
    End Class

    Public Class ToggleTableCellsRightBorderItem
        Inherits BarCheckItem
    End Class

    Public Class ToggleTableCellsTopBorderItem
        Inherits BarCheckItem
    End Class

    Public Class ToggleTableCellsTopCenterAlignmentItem
        Inherits BarCheckItem
    End Class

    Public Class ToggleTableCellsTopLeftAlignmentItem
        Inherits BarCheckItem
    End Class

    Public Class ToggleTableCellsTopRightAlignmentItem
        Inherits BarCheckItem
    End Class

    Public Class ToggleTableFixedColumnWidthItem
        Inherits BarCheckItem
    End Class

    Public Class ToggleTextCaseItem
        Inherits BarCheckItem
    End Class

    Public Class UndoItem
        Inherits BarButtonItem
    End Class

    Public Class UnprotectDocumentItem
        Inherits BarButtonItem
    End Class

    Public Class UpdateTableOfContentsItem
        Inherits BarButtonItem
    End Class

    Public Class ViewRibbonPage
        Inherits RichEditRibbonPage

        Public Property MergeOrder As Integer
    End Class

    Public Class ZoomInItem
        Inherits BarButtonItem
    End Class

    Public Class ZoomOutItem
        Inherits BarButtonItem
    End Class

    Public Class ZoomRibbonPageGroup
        Inherits RibbonPageGroup
    End Class
End Namespace
