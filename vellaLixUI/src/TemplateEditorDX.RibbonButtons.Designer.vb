Partial Public Class TemplateEditorDX
    Inherits DevExpress.XtraEditors.XtraForm
    Implements vellaLix.MPPresenter.ITemplateEditorTX


    Private Sub InitializeComponentPart2()
        Dim SuperToolTip35 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem61 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem77 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim SuperToolTip36 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem62 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem78 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim SuperToolTip37 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem63 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem79 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem2 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem64 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip38 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem65 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem80 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        RibbonControl.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.RibbonControl.ExpandCollapseItem, Me.ddClientsContainer, Me.btnRefresh, Me.btnCharacter, Me.btnParagraph, Me.btnBulletsandNumbering, Me.btnInsertTable, Me.btnTableProperties, Me.btnFormatImage, Me.mnuTable, Me.mnuTable_Insert, Me.mnuTable_Delete, Me.mnuTable_Split, Me.mnuTable_Select, Me.mnuTable_GridLines, Me.mnuTable_Properties, Me.mnuTable_Insert_Table, Me.mnuTable_Insert_ColumnToTheLeft, Me.mnuTable_Insert_ColumnToTheRight, Me.mnuTable_Insert_RowAbove, Me.mnuTable_Insert_RowBelow, Me.mnuTable_Delete_Table, Me.mnuTable_Delete_Column, Me.mnuTable_Delete_Rows, Me.mnuSplit_Above, Me.mnuSplit_Below, Me.mnuTable_Select_Table, Me.mnuTable_Select_Row, Me.mnuTable_Select_Cell, Me.btnFontBold, Me.btnFontItalic, Me.btnBullets, Me.btnNumbering, Me.btnIndentIncrease, Me.btnIndentDecrease, Me.ddAppointmentsContainer, Me.ddTemplatesContainer, Me.btnAlignLeft, Me.btnCenter, Me.btnAlignRight, Me.btnJustify, Me.btnMerge, Me.btnEmail, Me.btnEmailAsAttachment, Me.barbtnitmCurrentUsername, Me.baritmDayOfWeek, Me.barbtnitmSpellCheck, Me.barbtnitmReloadTemplateSmall, Me.btnSendSecurely, Me.btnInsertDateTime1, Me.BarButtonGroup1, Me.BarButtonGroup2, Me.barbtnGrpHeaderFooter, Me.barbtnitmSwitchHF, Me.barbtnitmGoToNormal, Me.barbtnitmGoToFirst, Me.barbtnitmHeaderFooterDelete, Me.barbtnitmAddToSnippets, Me.barbtnitmInsertSnippet, Me.barbtnitmSaveAsTemplate, Me.barbtnitmManageTemplates, Me.btnNewDocument, Me.btnOpenFile, Me.btnSave, Me.FileSaveAsItem1, Me.QuickPrintItem1, Me.PrintItem1, Me.PrintPreviewItem1, Me.UndoItem1, Me.RedoItem1, Me.PasteItem1, Me.CutItem1, Me.CopyItem1, Me.PasteSpecialItem1, Me.BarButtonGroup3, Me.ChangeFontNameItem1, Me.ChangeFontSizeItem1, Me.FontSizeIncreaseItem1, Me.FontSizeDecreaseItem1, Me.BarButtonGroup4, Me.ToggleFontBoldItem1, Me.ToggleFontItalicItem1, Me.ToggleFontUnderlineItem1, Me.ToggleFontDoubleUnderlineItem1, Me.ToggleFontStrikeoutItem1, Me.ToggleFontDoubleStrikeoutItem1, Me.ToggleFontSuperscriptItem1, Me.ToggleFontSubscriptItem1, Me.BarButtonGroup5, Me.ChangeFontColorItem1, Me.ChangeFontBackColorItem1, Me.ChangeTextCaseItem1, Me.MakeTextUpperCaseItem1, Me.MakeTextLowerCaseItem1, Me.ToggleTextCaseItem1, Me.ClearFormattingItem1, Me.BarButtonGroup6, Me.ToggleBulletedListItem1, Me.ToggleNumberingListItem1, Me.ToggleMultiLevelListItem1, Me.BarButtonGroup7, Me.DecreaseIndentItem1, Me.IncreaseIndentItem1, Me.BarButtonGroup8, Me.ToggleParagraphAlignmentLeftItem1, Me.ToggleParagraphAlignmentCenterItem1, Me.ToggleParagraphAlignmentRightItem1, Me.ToggleParagraphAlignmentJustifyItem1, Me.ToggleShowWhitespaceItem1, Me.BarButtonGroup9, Me.ChangeParagraphLineSpacingItem1, Me.SetSingleParagraphSpacingItem1, Me.SetSesquialteralParagraphSpacingItem1, Me.SetDoubleParagraphSpacingItem1, Me.ShowLineSpacingFormItem1, Me.AddSpacingBeforeParagraphItem1, Me.RemoveSpacingBeforeParagraphItem1, Me.AddSpacingAfterParagraphItem1, Me.RemoveSpacingAfterParagraphItem1, Me.ChangeParagraphBackColorItem1, Me.GalleryChangeStyleItem1, Me.FindItem1, Me.ReplaceItem1, Me.GoToPageHeaderItem1, Me.GoToPageFooterItem1, Me.GoToNextHeaderFooterItem1, Me.GoToPreviousHeaderFooterItem1, Me.ToggleLinkToPreviousItem1, Me.ToggleDifferentFirstPageItem1, Me.ToggleDifferentOddAndEvenPagesItem1, Me.ClosePageHeaderFooterItem1, Me.ChangeSectionPageMarginsItem1, Me.SetNormalSectionPageMarginsItem1, Me.SetNarrowSectionPageMarginsItem1, Me.SetModerateSectionPageMarginsItem1, Me.SetWideSectionPageMarginsItem1, Me.ShowPageMarginsSetupFormItem1, Me.SetPortraitPageOrientationItem1, Me.SetLandscapePageOrientationItem1, Me.ChangeSectionColumnsItem1, Me.SetSectionOneColumnItem1, Me.SetSectionTwoColumnsItem1, Me.SetSectionThreeColumnsItem1, Me.ShowColumnsSetupFormItem1, Me.InsertBreakItem1, Me.InsertPageBreakItem1, Me.InsertColumnBreakItem1, Me.InsertSectionBreakNextPageItem1, Me.InsertSectionBreakEvenPageItem1, Me.InsertSectionBreakOddPageItem1, Me.ChangeSectionLineNumberingItem1, Me.SetSectionLineNumberingNoneItem1, Me.SetSectionLineNumberingContinuousItem1, Me.SetSectionLineNumberingRestartNewPageItem1, Me.SetSectionLineNumberingRestartNewSectionItem1, Me.ToggleParagraphSuppressLineNumbersItem1, Me.ShowLineNumberingFormItem1, Me.ChangePageColorItem1, Me.InsertTableItem1, Me.InsertPictureItem1, Me.InsertFloatingPictureItem1, Me.InsertBookmarkItem1, Me.InsertHyperlinkItem1, Me.EditPageHeaderItem1, Me.EditPageFooterItem1, Me.InsertPageNumberItem1, Me.InsertPageCountItem1, Me.InsertTextBoxItem1, Me.InsertSymbolItem1, Me.SwitchToSimpleViewItem1, Me.SwitchToDraftViewItem1, Me.SwitchToPrintLayoutViewItem1, Me.ToggleShowHorizontalRulerItem1, Me.ToggleShowVerticalRulerItem1, Me.ZoomOutItem1, Me.ZoomInItem1, Me.ChangeFloatingObjectFillColorItem1, Me.ChangeFloatingObjectOutlineColorItem1, Me.ChangeFloatingObjectOutlineWeightItem1, Me.ChangeFloatingObjectTextWrapTypeItem1, Me.SetFloatingObjectSquareTextWrapTypeItem1, Me.SetFloatingObjectTightTextWrapTypeItem1, Me.SetFloatingObjectThroughTextWrapTypeItem1, Me.SetFloatingObjectTopAndBottomTextWrapTypeItem1, Me.SetFloatingObjectBehindTextWrapTypeItem1, Me.SetFloatingObjectInFrontOfTextWrapTypeItem1, Me.ChangeFloatingObjectAlignmentItem1, Me.SetFloatingObjectTopLeftAlignmentItem1, Me.SetFloatingObjectTopCenterAlignmentItem1, Me.SetFloatingObjectTopRightAlignmentItem1, Me.SetFloatingObjectMiddleLeftAlignmentItem1, Me.SetFloatingObjectMiddleCenterAlignmentItem1, Me.SetFloatingObjectMiddleRightAlignmentItem1, Me.SetFloatingObjectBottomLeftAlignmentItem1, Me.SetFloatingObjectBottomCenterAlignmentItem1, Me.SetFloatingObjectBottomRightAlignmentItem1, Me.FloatingObjectBringForwardSubItem1, Me.FloatingObjectBringForwardItem1, Me.FloatingObjectBringToFrontItem1, Me.FloatingObjectBringInFrontOfTextItem1, Me.FloatingObjectSendBackwardSubItem1, Me.FloatingObjectSendBackwardItem1, Me.FloatingObjectSendToBackItem1, Me.FloatingObjectSendBehindTextItem1, Me.ChangeTableCellsShadingItem1, Me.ChangeTableBordersItem1, Me.ToggleTableCellsBottomBorderItem1, Me.ToggleTableCellsTopBorderItem1, Me.ToggleTableCellsLeftBorderItem1, Me.ToggleTableCellsRightBorderItem1, Me.ResetTableCellsAllBordersItem1, Me.ToggleTableCellsAllBordersItem1, Me.ToggleTableCellsOutsideBorderItem1, Me.ToggleTableCellsInsideBorderItem1, Me.ToggleTableCellsInsideHorizontalBorderItem1, Me.ToggleTableCellsInsideVerticalBorderItem1, Me.ToggleShowTableGridLinesItem1, Me.ChangeTableBorderLineStyleItem1, Me.ChangeTableBorderLineWeightItem1, Me.ChangeTableBorderColorItem1, Me.SelectTableElementsItem1, Me.SelectTableCellItem1, Me.SelectTableColumnItem1, Me.SelectTableRowItem1, Me.SelectTableItem1, Me.ShowTablePropertiesFormItem1, Me.DeleteTableElementsItem1, Me.ShowDeleteTableCellsFormItem1, Me.DeleteTableColumnsItem1, Me.DeleteTableRowsItem1, Me.DeleteTableItem1, Me.InsertTableRowAboveItem1, Me.InsertTableRowBelowItem1, Me.InsertTableColumnToLeftItem1, Me.InsertTableColumnToRightItem1, Me.MergeTableCellsItem1, Me.ShowSplitTableCellsForm1, Me.SplitTableItem1, Me.ToggleTableAutoFitItem1, Me.ToggleTableAutoFitContentsItem1, Me.ToggleTableAutoFitWindowItem1, Me.ToggleTableFixedColumnWidthItem1, Me.ToggleTableCellsTopLeftAlignmentItem1, Me.ToggleTableCellsMiddleLeftAlignmentItem1, Me.ToggleTableCellsBottomLeftAlignmentItem1, Me.ToggleTableCellsTopCenterAlignmentItem1, Me.ToggleTableCellsMiddleCenterAlignmentItem1, Me.ToggleTableCellsBottomCenterAlignmentItem1, Me.ToggleTableCellsTopRightAlignmentItem1, Me.ToggleTableCellsMiddleRightAlignmentItem1, Me.ToggleTableCellsBottomRightAlignmentItem1, Me.ShowTableOptionsFormItem1, Me.InsertTableOfContentsItem1, Me.UpdateTableOfContentsItem1, Me.AddParagraphsToTableOfContentItem1, Me.SetParagraphHeadingLevelItem1, Me.SetParagraphHeadingLevelItem2, Me.SetParagraphHeadingLevelItem3, Me.SetParagraphHeadingLevelItem4, Me.SetParagraphHeadingLevelItem5, Me.SetParagraphHeadingLevelItem6, Me.SetParagraphHeadingLevelItem7, Me.SetParagraphHeadingLevelItem8, Me.SetParagraphHeadingLevelItem9, Me.SetParagraphHeadingLevelItem10, Me.InsertCaptionPlaceholderItem1, Me.InsertFiguresCaptionItems1, Me.InsertTablesCaptionItems1, Me.InsertEquationsCaptionItems1, Me.InsertTableOfFiguresPlaceholderItem1, Me.InsertTableOfFiguresItems1, Me.InsertTableOfTablesItems1, Me.InsertTableOfEquationsItems1, Me.bbiNewLabelTemplate, Me.bbiSaveAsTemplate, Me.bbiStartMerge, Me.bbiLabelWizard, Me.bbiListSelection, Me.bciCheckAsTyped, Me.ProtectDocumentItem1, Me.ChangeRangeEditingPermissionsItem1, Me.UnprotectDocumentItem1, Me.beiLabelTemplates, Me.bar, Me.BarButtonGroup10, Me.bciShowTheBorders, Me.BarSubItem1, Me.ChangeSectionPageOrientationItem1, Me.ChangeSectionPaperKindItem1, Me.btnSaveToClientRecord, Me.btnSaveToComputer})
        Me.RibbonControl.Location = New System.Drawing.Point(0, 0)
        Me.RibbonControl.MaxItemId = 267
        Me.RibbonControl.MdiMergeStyle = DevExpress.XtraBars.Ribbon.RibbonMdiMergeStyle.OnlyWhenMaximized
        Me.RibbonControl.Name = "RibbonControl"
        Me.RibbonControl.PageCategories.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageCategory() {Me.HeaderFooterToolsRibbonPageCategory1, Me.TableToolsRibbonPageCategory1})
        Me.RibbonControl.Pages.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPage() {Me.pgeLetters, Me.HomeRibbonPage1, Me.InsertRibbonPage1, Me.ViewRibbonPage1, Me.pgeLabel, Me.PageLayoutRibbonPage1})
        Me.RibbonControl.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.ddClients, Me.RepositoryItemLookUpEdit3, Me.ddAppointments, Me.ddTemplates, Me.ddCheckAsYouType, Me.RepositoryItemFontEdit1, Me.RepositoryItemRichEditFontSizeEdit1, Me.RepositoryItemFloatingObjectOutlineWeight1, Me.RepositoryItemBorderLineStyle1, Me.RepositoryItemBorderLineWeight1, Me.repoLabelTemplates, Me.ceShowLabelBorders})
        Me.RibbonControl.Size = New System.Drawing.Size(1150, 142)
        Me.RibbonControl.StatusBar = Me.RibbonStatusBar1
        Me.RibbonControl.ToolbarLocation = DevExpress.XtraBars.Ribbon.RibbonQuickAccessToolbarLocation.Above
        '
        'ddClientsContainer
        '
        Me.ddClientsContainer.Caption = "Client"
        Me.ddClientsContainer.Edit = Me.ddClients
        Me.ddClientsContainer.Glyph = My.Resources.Resources.clients_16
        Me.ddClientsContainer.Id = 7
        Me.ddClientsContainer.LargeGlyph = My.Resources.Resources.clients_32
        Me.ddClientsContainer.Name = "ddClientsContainer"
        Me.ddClientsContainer.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.Large
        Me.ddClientsContainer.Width = 200
        '
        'ddClients
        '
        Me.ddClients.AutoHeight = False
        Me.ddClients.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ddClients.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("ClientGUID", "Client.ClientID", 88, DevExpress.Utils.FormatType.None, "", False, DevExpress.Utils.HorzAlignment.Near), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("ClientFirstLastName", "Client.ClientFirstLastName", 132, DevExpress.Utils.FormatType.None, "", True, DevExpress.Utils.HorzAlignment.Near), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("ClientLastFirstName", "Client.ClientLastFirstName", 132, DevExpress.Utils.FormatType.None, "", False, DevExpress.Utils.HorzAlignment.Near)})
        Me.ddClients.DisplayMember = "Client.ClientFirstLastName"
        Me.ddClients.Name = "ddClients"
        Me.ddClients.NullText = "<Not Selected>"
        Me.ddClients.ShowHeader = False
        Me.ddClients.ValueMember = "Client.ClientID"
        '
        'btnRefresh
        '
        Me.btnRefresh.Caption = "Refresh Client list"
        Me.btnRefresh.Glyph = My.Resources.Resources.clients_reload_16
        Me.btnRefresh.Id = 9
        Me.btnRefresh.LargeGlyph = My.Resources.Resources.clients_reload_32
        Me.btnRefresh.Name = "btnRefresh"
        Me.btnRefresh.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.All
        '
        'btnCharacter
        '
        Me.btnCharacter.Caption = "C&haracter..."
        Me.btnCharacter.CategoryGuid = New System.Guid("9b32ce34-d27b-47e6-84b3-274bee86c328")
        Me.btnCharacter.Glyph = My.Resources.Resources.FontDialog
        Me.btnCharacter.Id = 33
        Me.btnCharacter.Name = "btnCharacter"
        '
        'btnParagraph
        '
        Me.btnParagraph.Caption = "Pa&ragraph..."
        Me.btnParagraph.CategoryGuid = New System.Guid("9b32ce34-d27b-47e6-84b3-274bee86c328")
        Me.btnParagraph.Glyph = My.Resources.Resources.paragraph
        Me.btnParagraph.Id = 34
        Me.btnParagraph.Name = "btnParagraph"
        '
        'btnBulletsandNumbering
        '
        Me.btnBulletsandNumbering.Caption = "Bullets and &Numbering..."
        Me.btnBulletsandNumbering.CategoryGuid = New System.Guid("9b32ce34-d27b-47e6-84b3-274bee86c328")
        Me.btnBulletsandNumbering.Id = 35
        Me.btnBulletsandNumbering.Name = "btnBulletsandNumbering"
        '
        'btnInsertTable
        '
        Me.btnInsertTable.Caption = "&Insert Table..."
        Me.btnInsertTable.CategoryGuid = New System.Guid("9b32ce34-d27b-47e6-84b3-274bee86c328")
        Me.btnInsertTable.Id = 36
        Me.btnInsertTable.Name = "btnInsertTable"
        '
        'btnTableProperties
        '
        Me.btnTableProperties.Caption = "T&able Properties..."
        Me.btnTableProperties.CategoryGuid = New System.Guid("9b32ce34-d27b-47e6-84b3-274bee86c328")
        Me.btnTableProperties.Id = 37
        Me.btnTableProperties.Name = "btnTableProperties"
        '
        'btnFormatImage
        '
        Me.btnFormatImage.Caption = "Format &Image..."
        Me.btnFormatImage.CategoryGuid = New System.Guid("156fcc74-bbfa-4310-b373-6af843a4eca8")
        Me.btnFormatImage.Id = 41
        Me.btnFormatImage.Name = "btnFormatImage"
        '
        'mnuTable
        '
        Me.mnuTable.Caption = "&Table"
        Me.mnuTable.Id = 55
        Me.mnuTable.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.mnuTable_Insert), New DevExpress.XtraBars.LinkPersistInfo(Me.mnuTable_Delete), New DevExpress.XtraBars.LinkPersistInfo(Me.mnuTable_Split), New DevExpress.XtraBars.LinkPersistInfo(Me.mnuTable_Select), New DevExpress.XtraBars.LinkPersistInfo(Me.mnuTable_Properties)})
        Me.mnuTable.Name = "mnuTable"
        '
        'mnuTable_Insert
        '
        Me.mnuTable_Insert.Caption = "&Insert"
        Me.mnuTable_Insert.Glyph = My.Resources.Resources.next_16
        Me.mnuTable_Insert.Id = 56
        Me.mnuTable_Insert.LargeGlyph = My.Resources.Resources.next_32
        Me.mnuTable_Insert.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.mnuTable_Insert_Table), New DevExpress.XtraBars.LinkPersistInfo(Me.mnuTable_Insert_ColumnToTheLeft, True), New DevExpress.XtraBars.LinkPersistInfo(Me.mnuTable_Insert_ColumnToTheRight), New DevExpress.XtraBars.LinkPersistInfo(Me.mnuTable_Insert_RowAbove, True), New DevExpress.XtraBars.LinkPersistInfo(Me.mnuTable_Insert_RowBelow)})
        Me.mnuTable_Insert.Name = "mnuTable_Insert"
        Me.mnuTable_Insert.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.All
        '
        'mnuTable_Insert_Table
        '
        Me.mnuTable_Insert_Table.Caption = "&Table..."
        Me.mnuTable_Insert_Table.Id = 63
        Me.mnuTable_Insert_Table.Name = "mnuTable_Insert_Table"
        '
        'mnuTable_Insert_ColumnToTheLeft
        '
        Me.mnuTable_Insert_ColumnToTheLeft.Caption = "Column to the &Left"
        Me.mnuTable_Insert_ColumnToTheLeft.Enabled = False
        Me.mnuTable_Insert_ColumnToTheLeft.Id = 64
        Me.mnuTable_Insert_ColumnToTheLeft.Name = "mnuTable_Insert_ColumnToTheLeft"
        '
        'mnuTable_Insert_ColumnToTheRight
        '
        Me.mnuTable_Insert_ColumnToTheRight.Caption = "Column to the &Right"
        Me.mnuTable_Insert_ColumnToTheRight.Enabled = False
        Me.mnuTable_Insert_ColumnToTheRight.Id = 65
        Me.mnuTable_Insert_ColumnToTheRight.Name = "mnuTable_Insert_ColumnToTheRight"
        '
        'mnuTable_Insert_RowAbove
        '
        Me.mnuTable_Insert_RowAbove.Caption = "Row &Above"
        Me.mnuTable_Insert_RowAbove.Enabled = False
        Me.mnuTable_Insert_RowAbove.Id = 66
        Me.mnuTable_Insert_RowAbove.Name = "mnuTable_Insert_RowAbove"
        '
        'mnuTable_Insert_RowBelow
        '
        Me.mnuTable_Insert_RowBelow.Caption = "Row &Below"
        Me.mnuTable_Insert_RowBelow.Enabled = False
        Me.mnuTable_Insert_RowBelow.Id = 67
        Me.mnuTable_Insert_RowBelow.Name = "mnuTable_Insert_RowBelow"
        '
        'mnuTable_Delete
        '
        Me.mnuTable_Delete.Caption = "&Delete"
        Me.mnuTable_Delete.Enabled = False
        Me.mnuTable_Delete.Glyph = My.Resources.Resources.delete_16
        Me.mnuTable_Delete.Id = 57
        Me.mnuTable_Delete.LargeGlyph = My.Resources.Resources.delete_32
        Me.mnuTable_Delete.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.mnuTable_Delete_Table), New DevExpress.XtraBars.LinkPersistInfo(Me.mnuTable_Delete_Column), New DevExpress.XtraBars.LinkPersistInfo(Me.mnuTable_Delete_Rows)})
        Me.mnuTable_Delete.Name = "mnuTable_Delete"
        Me.mnuTable_Delete.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.All
        '
        'mnuTable_Delete_Table
        '
        Me.mnuTable_Delete_Table.Caption = "Table"
        Me.mnuTable_Delete_Table.Id = 68
        Me.mnuTable_Delete_Table.Name = "mnuTable_Delete_Table"
        '
        'mnuTable_Delete_Column
        '
        Me.mnuTable_Delete_Column.Caption = "&Column"
        Me.mnuTable_Delete_Column.Id = 69
        Me.mnuTable_Delete_Column.Name = "mnuTable_Delete_Column"
        '
        'mnuTable_Delete_Rows
        '
        Me.mnuTable_Delete_Rows.Caption = "&Rows"
        Me.mnuTable_Delete_Rows.Id = 70
        Me.mnuTable_Delete_Rows.Name = "mnuTable_Delete_Rows"
        '
        'mnuTable_Split
        '
        Me.mnuTable_Split.Caption = "&Split"
        Me.mnuTable_Split.Enabled = False
        Me.mnuTable_Split.Glyph = My.Resources.Resources.arrow_bi_16
        Me.mnuTable_Split.Id = 59
        Me.mnuTable_Split.LargeGlyph = My.Resources.Resources.arrow_bi_32
        Me.mnuTable_Split.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.mnuSplit_Above), New DevExpress.XtraBars.LinkPersistInfo(Me.mnuSplit_Below)})
        Me.mnuTable_Split.Name = "mnuTable_Split"
        Me.mnuTable_Split.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.All
        '
        'mnuSplit_Above
        '
        Me.mnuSplit_Above.Caption = "&Above"
        Me.mnuSplit_Above.Id = 71
        Me.mnuSplit_Above.Name = "mnuSplit_Above"
        '
        'mnuSplit_Below
        '
        Me.mnuSplit_Below.Caption = "&Below"
        Me.mnuSplit_Below.Id = 72
        Me.mnuSplit_Below.Name = "mnuSplit_Below"
        '
        'mnuTable_Select
        '
        Me.mnuTable_Select.Caption = "S&elect"
        Me.mnuTable_Select.Enabled = False
        Me.mnuTable_Select.Glyph = My.Resources.Resources.hand_16
        Me.mnuTable_Select.Id = 60
        Me.mnuTable_Select.LargeGlyph = My.Resources.Resources.hand_32
        Me.mnuTable_Select.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.mnuTable_Select_Table), New DevExpress.XtraBars.LinkPersistInfo(Me.mnuTable_Select_Row), New DevExpress.XtraBars.LinkPersistInfo(Me.mnuTable_Select_Cell)})
        Me.mnuTable_Select.Name = "mnuTable_Select"
        Me.mnuTable_Select.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.All
        '
        'mnuTable_Select_Table
        '
        Me.mnuTable_Select_Table.Caption = "&Table"
        Me.mnuTable_Select_Table.Id = 73
        Me.mnuTable_Select_Table.Name = "mnuTable_Select_Table"
        '
        'mnuTable_Select_Row
        '
        Me.mnuTable_Select_Row.Caption = "&Row"
        Me.mnuTable_Select_Row.Id = 74
        Me.mnuTable_Select_Row.Name = "mnuTable_Select_Row"
        '
        'mnuTable_Select_Cell
        '
        Me.mnuTable_Select_Cell.Caption = "&Cell"
        Me.mnuTable_Select_Cell.Id = 75
        Me.mnuTable_Select_Cell.Name = "mnuTable_Select_Cell"
        '
        'mnuTable_Properties
        '
        Me.mnuTable_Properties.Caption = "&Properties..."
        Me.mnuTable_Properties.Enabled = False
        Me.mnuTable_Properties.Glyph = My.Resources.Resources.list_16
        Me.mnuTable_Properties.Id = 62
        Me.mnuTable_Properties.LargeGlyph = My.Resources.Resources.list_32
        Me.mnuTable_Properties.Name = "mnuTable_Properties"
        Me.mnuTable_Properties.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.All
        '
        'mnuTable_GridLines
        '
        Me.mnuTable_GridLines.Caption = "&Grid Lines"
        Me.mnuTable_GridLines.Id = 61
        Me.mnuTable_GridLines.Name = "mnuTable_GridLines"
        '
        'btnFontBold
        '
        Me.btnFontBold.ButtonStyle = DevExpress.XtraBars.BarButtonStyle.Check
        Me.btnFontBold.Caption = "Bold"
        Me.btnFontBold.Glyph = My.Resources.Resources.Bold
        Me.btnFontBold.Hint = "Bold"
        Me.btnFontBold.Id = 77
        Me.btnFontBold.ItemShortcut = New DevExpress.XtraBars.BarShortcut(CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.B), System.Windows.Forms.Keys))
        Me.btnFontBold.Name = "btnFontBold"
        '
        'btnFontItalic
        '
        Me.btnFontItalic.ButtonStyle = DevExpress.XtraBars.BarButtonStyle.Check
        Me.btnFontItalic.Caption = "Italic"
        Me.btnFontItalic.Glyph = My.Resources.Resources.Italic
        Me.btnFontItalic.Hint = "Italic"
        Me.btnFontItalic.Id = 78
        Me.btnFontItalic.ItemShortcut = New DevExpress.XtraBars.BarShortcut(CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.I), System.Windows.Forms.Keys))
        Me.btnFontItalic.Name = "btnFontItalic"
        '
        'btnBullets
        '
        Me.btnBullets.Caption = "Bullets"
        Me.btnBullets.Glyph = My.Resources.Resources.bullets
        Me.btnBullets.Hint = "Bullets"
        Me.btnBullets.Id = 79
        Me.btnBullets.Name = "btnBullets"
        Me.btnBullets.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.SmallWithoutText
        '
        'btnNumbering
        '
        Me.btnNumbering.Caption = "Numbers"
        Me.btnNumbering.Glyph = My.Resources.Resources.numbering
        Me.btnNumbering.Hint = "Numbers"
        Me.btnNumbering.Id = 80
        Me.btnNumbering.Name = "btnNumbering"
        Me.btnNumbering.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.SmallWithoutText
        '
        'btnIndentIncrease
        '
        Me.btnIndentIncrease.Caption = "Indent Increase"
        Me.btnIndentIncrease.Glyph = My.Resources.Resources.indent_increase
        Me.btnIndentIncrease.Hint = "Indent Increase"
        Me.btnIndentIncrease.Id = 81
        Me.btnIndentIncrease.Name = "btnIndentIncrease"
        '
        'btnIndentDecrease
        '
        Me.btnIndentDecrease.Caption = "Indent Decrease"
        Me.btnIndentDecrease.Glyph = My.Resources.Resources.indent_decrease
        Me.btnIndentDecrease.Hint = "Indent Decrease"
        Me.btnIndentDecrease.Id = 82
        Me.btnIndentDecrease.Name = "btnIndentDecrease"
        '
        'ddAppointmentsContainer
        '
        Me.ddAppointmentsContainer.Alignment = DevExpress.XtraBars.BarItemLinkAlignment.Right
        Me.ddAppointmentsContainer.Caption = "Appointment"
        Me.ddAppointmentsContainer.Edit = Me.ddAppointments
        Me.ddAppointmentsContainer.Glyph = My.Resources.Resources.calendar_16
        Me.ddAppointmentsContainer.Id = 89
        Me.ddAppointmentsContainer.Name = "ddAppointmentsContainer"
        Me.ddAppointmentsContainer.Width = 200
        '
        'ddAppointments
        '
        Me.ddAppointments.AutoHeight = False
        Me.ddAppointments.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ddAppointments.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("AppointmentGUID", "Appointment GUID", 169, DevExpress.Utils.FormatType.None, "", False, DevExpress.Utils.HorzAlignment.Near), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("AppointmentStartTime", "Appointment Start Time", 206, DevExpress.Utils.FormatType.None, "", True, DevExpress.Utils.HorzAlignment.Near)})
        Me.ddAppointments.DisplayMember = "Appointments.AppointmentStartTime"
        Me.ddAppointments.Name = "ddAppointments"
        Me.ddAppointments.NullText = "<Not Selected>"
        Me.ddAppointments.ShowHeader = False
        Me.ddAppointments.ValueMember = "Appointments.AppointmentGUID"
        '
        'ddTemplatesContainer
        '
        Me.ddTemplatesContainer.Alignment = DevExpress.XtraBars.BarItemLinkAlignment.Right
        Me.ddTemplatesContainer.Caption = "Template"
        Me.ddTemplatesContainer.Edit = Me.ddTemplates
        Me.ddTemplatesContainer.Glyph = My.Resources.Resources.documents_16
        Me.ddTemplatesContainer.Id = 92
        Me.ddTemplatesContainer.LargeGlyph = My.Resources.Resources.documents_32
        Me.ddTemplatesContainer.Name = "ddTemplatesContainer"
        Me.ddTemplatesContainer.Width = 200
        '
        'ddTemplates
        '
        Me.ddTemplates.AutoHeight = False
        Me.ddTemplates.AutoSearchColumnIndex = 1
        Me.ddTemplates.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ddTemplates.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("ID", "", 20, DevExpress.Utils.FormatType.Numeric, "", False, DevExpress.Utils.HorzAlignment.[Default]), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Report", "", 20, DevExpress.Utils.FormatType.None, "", True, DevExpress.Utils.HorzAlignment.[Default], DevExpress.Data.ColumnSortOrder.Ascending), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("ReportPath", "", 20, DevExpress.Utils.FormatType.None, "", False, DevExpress.Utils.HorzAlignment.[Default])})
        Me.ddTemplates.Name = "ddTemplates"
        Me.ddTemplates.NullText = ""
        Me.ddTemplates.ShowHeader = False
        '
        'btnAlignLeft
        '
        Me.btnAlignLeft.Caption = "Align Left"
        Me.btnAlignLeft.Glyph = My.Resources.Resources.align_left
        Me.btnAlignLeft.Hint = "Align Left"
        Me.btnAlignLeft.Id = 93
        Me.btnAlignLeft.Name = "btnAlignLeft"
        '
        'btnCenter
        '
        Me.btnCenter.Caption = "Center"
        Me.btnCenter.Glyph = My.Resources.Resources.align_center
        Me.btnCenter.Hint = "Center"
        Me.btnCenter.Id = 94
        Me.btnCenter.Name = "btnCenter"
        '
        'btnAlignRight
        '
        Me.btnAlignRight.Caption = "Align Right"
        Me.btnAlignRight.Glyph = My.Resources.Resources.align_right
        Me.btnAlignRight.Hint = "Align Right"
        Me.btnAlignRight.Id = 95
        Me.btnAlignRight.Name = "btnAlignRight"
        '
        'btnJustify
        '
        Me.btnJustify.Caption = "Justify"
        Me.btnJustify.Glyph = My.Resources.Resources.align_full
        Me.btnJustify.Hint = "Justify"
        Me.btnJustify.Id = 96
        Me.btnJustify.Name = "btnJustify"
        '
        'btnMerge
        '
        Me.btnMerge.Caption = "Merge"
        Me.btnMerge.Glyph = My.Resources.Resources.copy_next_16
        Me.btnMerge.Hint = "Merge data"
        Me.btnMerge.Id = 98
        Me.btnMerge.LargeGlyph = My.Resources.Resources.copy_next_32
        Me.btnMerge.LargeWidth = 60
        Me.btnMerge.Name = "btnMerge"
        Me.btnMerge.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.Large
        '
        'btnEmail
        '
        Me.btnEmail.Caption = "Email"
        Me.btnEmail.Enabled = False
        Me.btnEmail.Glyph = My.Resources.Resources.mail_next_24
        Me.btnEmail.Id = 99
        Me.btnEmail.Name = "btnEmail"
        ToolTipTitleItem61.Appearance.Image = My.Resources.Resources.mail_next_16
        ToolTipTitleItem61.Appearance.Options.UseImage = True
        ToolTipTitleItem61.Image = My.Resources.Resources.mail_next_16
        ToolTipTitleItem61.Text = "Send Email"
        ToolTipItem77.LeftIndent = 6
        ToolTipItem77.Text = "Email the text of the current document to the Client or any other Recipient"
        SuperToolTip35.Items.Add(ToolTipTitleItem61)
        SuperToolTip35.Items.Add(ToolTipItem77)
        Me.btnEmail.SuperTip = SuperToolTip35
        '
        'btnEmailAsAttachment
        '
        Me.btnEmailAsAttachment.Caption = "Email As Attachment"
        Me.btnEmailAsAttachment.Enabled = False
        Me.btnEmailAsAttachment.Glyph = My.Resources.Resources.attach_next_24
        Me.btnEmailAsAttachment.Id = 100
        Me.btnEmailAsAttachment.Name = "btnEmailAsAttachment"
        Me.btnEmailAsAttachment.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.Large
        ToolTipTitleItem62.Appearance.Image = My.Resources.Resources.attach_next_16
        ToolTipTitleItem62.Appearance.Options.UseImage = True
        ToolTipTitleItem62.Image = My.Resources.Resources.attach_next_16
        ToolTipTitleItem62.Text = "Email as Attachment"
        ToolTipItem78.LeftIndent = 6
        ToolTipItem78.Text = "Email the current document in the editor as an attachment to the Client or any o" & _
            "ther Recipient." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "The document can be sent as a .pdf or .doc or .rtf file."
        SuperToolTip36.Items.Add(ToolTipTitleItem62)
        SuperToolTip36.Items.Add(ToolTipItem78)
        Me.btnEmailAsAttachment.SuperTip = SuperToolTip36
        '
        'barbtnitmCurrentUsername
        '
        Me.barbtnitmCurrentUsername.Caption = "Insert Current User Name"
        Me.barbtnitmCurrentUsername.Glyph = My.Resources.Resources.user_16
        Me.barbtnitmCurrentUsername.Id = 108
        Me.barbtnitmCurrentUsername.Name = "barbtnitmCurrentUsername"
        '
        'baritmDayOfWeek
        '
        Me.baritmDayOfWeek.Caption = "Insert Day of Week"
        Me.baritmDayOfWeek.Glyph = My.Resources.Resources.calendar_day24
        Me.baritmDayOfWeek.Id = 112
        Me.baritmDayOfWeek.Name = "baritmDayOfWeek"
        Me.baritmDayOfWeek.Strings.AddRange(New Object() {"Today", "Tomorrow"})
        '
        'barbtnitmSpellCheck
        '
        Me.barbtnitmSpellCheck.Caption = "Spell Check"
        Me.barbtnitmSpellCheck.Description = "Spell Check"
        Me.barbtnitmSpellCheck.Glyph = My.Resources.Resources.spell_check16
        Me.barbtnitmSpellCheck.Hint = "Spell Check (F7)"
        Me.barbtnitmSpellCheck.Id = 113
        Me.barbtnitmSpellCheck.ItemShortcut = New DevExpress.XtraBars.BarShortcut(System.Windows.Forms.Keys.F7)
        Me.barbtnitmSpellCheck.LargeGlyph = My.Resources.Resources.spellcheck_32
        Me.barbtnitmSpellCheck.Name = "barbtnitmSpellCheck"
        Me.barbtnitmSpellCheck.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.SmallWithText
        '
        'barbtnitmReloadTemplateSmall
        '
        Me.barbtnitmReloadTemplateSmall.Caption = "Reload Template"
        Me.barbtnitmReloadTemplateSmall.Glyph = My.Resources.Resources.document_reload_16
        Me.barbtnitmReloadTemplateSmall.Id = 115
        Me.barbtnitmReloadTemplateSmall.LargeGlyph = My.Resources.Resources.document_reload_32
        Me.barbtnitmReloadTemplateSmall.Name = "barbtnitmReloadTemplateSmall"
        Me.barbtnitmReloadTemplateSmall.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.All
        ToolTipTitleItem63.Appearance.Image = My.Resources.Resources.document_reload_16
        ToolTipTitleItem63.Appearance.Options.UseImage = True
        ToolTipTitleItem63.Image = My.Resources.Resources.document_reload_16
        ToolTipTitleItem63.Text = "Reload Template"
        ToolTipItem79.LeftIndent = 6
        ToolTipItem79.Text = "Reloads the currently selected Template in the Letter Editor."
        ToolTipTitleItem64.Appearance.Image = My.Resources.Resources.info_16
        ToolTipTitleItem64.Appearance.Options.UseImage = True
        ToolTipTitleItem64.Image = My.Resources.Resources.info_16
        ToolTipTitleItem64.LeftIndent = 6
        ToolTipTitleItem64.Text = "Note: All changes will be lost!"
        SuperToolTip37.Items.Add(ToolTipTitleItem63)
        SuperToolTip37.Items.Add(ToolTipItem79)
        SuperToolTip37.Items.Add(ToolTipSeparatorItem2)
        SuperToolTip37.Items.Add(ToolTipTitleItem64)
        Me.barbtnitmReloadTemplateSmall.SuperTip = SuperToolTip37
        '
        'btnSendSecurely
        '
        Me.btnSendSecurely.Caption = "Send Securely"
        Me.btnSendSecurely.Glyph = My.Resources.Resources.mail_lock_16
        Me.btnSendSecurely.Id = 117
        Me.btnSendSecurely.LargeGlyph = My.Resources.Resources.mail_lock_32
        Me.btnSendSecurely.Name = "btnSendSecurely"
        Me.btnSendSecurely.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.All
        ToolTipTitleItem65.Appearance.Image = My.Resources.Resources.mail_lock_16
        ToolTipTitleItem65.Appearance.Options.UseImage = True
        ToolTipTitleItem65.Image = My.Resources.Resources.mail_lock_16
        ToolTipTitleItem65.Text = "Send via Secure channel"
        ToolTipItem80.LeftIndent = 6
        ToolTipItem80.Text = "Sends the file currently being edited to your secure messaging client e.g. Referr" & _
            "alNet"
        SuperToolTip38.Items.Add(ToolTipTitleItem65)
        SuperToolTip38.Items.Add(ToolTipItem80)
        Me.btnSendSecurely.SuperTip = SuperToolTip38
        '
        'btnInsertDateTime1
        '
        Me.btnInsertDateTime1.Caption = "Insert Date/Time"
        Me.btnInsertDateTime1.Glyph = My.Resources.Resources.calendar_month_24
        Me.btnInsertDateTime1.Id = 118
        Me.btnInsertDateTime1.Name = "btnInsertDateTime1"
        Me.btnInsertDateTime1.Strings.AddRange(New Object() {"Long Date", "Short Date"})
        '
        'BarButtonGroup1
        '
        Me.BarButtonGroup1.Id = 1
        Me.BarButtonGroup1.ItemLinks.Add(Me.btnAlignLeft)
        Me.BarButtonGroup1.ItemLinks.Add(Me.btnCenter)
        Me.BarButtonGroup1.ItemLinks.Add(Me.btnAlignRight)
        Me.BarButtonGroup1.ItemLinks.Add(Me.btnJustify)
        Me.BarButtonGroup1.ItemLinks.Add(Me.btnIndentIncrease)
        Me.BarButtonGroup1.ItemLinks.Add(Me.btnIndentDecrease)
        Me.BarButtonGroup1.Name = "BarButtonGroup1"
        '
        'BarButtonGroup2
        '
        Me.BarButtonGroup2.Id = 2
        Me.BarButtonGroup2.ItemLinks.Add(Me.btnFontItalic)
        Me.BarButtonGroup2.ItemLinks.Add(Me.btnFontBold)
        Me.BarButtonGroup2.ItemLinks.Add(Me.btnBullets)
        Me.BarButtonGroup2.ItemLinks.Add(Me.btnNumbering)
        Me.BarButtonGroup2.Name = "BarButtonGroup2"
        '
        'barbtnGrpHeaderFooter
        '
        Me.barbtnGrpHeaderFooter.Id = 5
        Me.barbtnGrpHeaderFooter.ItemLinks.Add(Me.barbtnitmSwitchHF)
        Me.barbtnGrpHeaderFooter.ItemLinks.Add(Me.barbtnitmGoToNormal)
        Me.barbtnGrpHeaderFooter.ItemLinks.Add(Me.barbtnitmGoToFirst)

    End Sub

End Class
