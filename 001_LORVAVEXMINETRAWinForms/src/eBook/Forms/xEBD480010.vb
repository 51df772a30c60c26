' Declares the designer-managed fields of a DevExpress dashboard design ribbon, together with the
' rich-text editing ribbon used for dashboard text boxes and a few private state fields. Every
' control field is Friend and WithEvents, so handlers in the class can attach with a Handles
' clause, and assigning a new instance to a field moves those handlers to it. The library command
' items do nothing by themselves: they reach a dashboard designer or a text box editor only
' through the two bar controllers declared near the end, which must be bound to their target
' controls before any command can act. The private fields at the bottom start at their language
' defaults: False for the flags and Nothing for the strings and the list.
Imports DevExpress.DashboardWin.Native
Imports DevExpress.DashboardWin
Imports DevExpress.DashboardWin.Bars
Imports DevExpress.XtraRichEdit.UI
Imports DevExpress.XtraBars
Imports DevExpress.XtraBars.Ribbon
Imports DevExpress.XtraEditors.Repository
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects

Namespace eBOOK.Forms
<Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class xEBD480010

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Sets the striped tiling algorithm on the treemap dashboard item being designed. Like every
    ''' DashboardWin.Bars item here, it is a command item whose action comes from the dashboard bar
    ''' controller, not from a handler in this class.
    ''' </summary>
    Friend WithEvents TreemapStripedLayoutAlgorithmBarItem1 As DevExpress.DashboardWin.Bars.TreemapStripedLayoutAlgorithmBarItem
    ''' <summary>
    ''' Drop-down command for treemap layout direction. Each of the four direction items that follow
    ''' names the corner where tiling starts and the corner it runs toward, and they are
    ''' alternatives to one another.
    ''' </summary>
    Friend WithEvents TreemapLayoutDirectionBarItem1 As DevExpress.DashboardWin.Bars.TreemapLayoutDirectionBarItem
    Friend WithEvents TreemapBottomLeftToTopRightLayoutDirectionBarItem1 As DevExpress.DashboardWin.Bars.TreemapBottomLeftToTopRightLayoutDirectionBarItem
    Friend WithEvents TreemapBottomRightToTopLeftLayoutDirectionBarItem1 As DevExpress.DashboardWin.Bars.TreemapBottomRightToTopLeftLayoutDirectionBarItem
    Friend WithEvents TreemapTopLeftToBottomRightLayoutDirectionBarItem1 As DevExpress.DashboardWin.Bars.TreemapTopLeftToBottomRightLayoutDirectionBarItem
    Friend WithEvents TreemapTopRightToBottomLeftLayoutDirectionBarItem1 As DevExpress.DashboardWin.Bars.TreemapTopRightToBottomLeftLayoutDirectionBarItem
    ''' <summary>
    ''' Tile label command. The None, Argument, Value and ArgumentAndValue items that follow are
    ''' alternatives that choose what text each treemap tile shows.
    ''' </summary>
    Friend WithEvents TreemapTileLabelsBarItem1 As DevExpress.DashboardWin.Bars.TreemapTileLabelsBarItem
    Friend WithEvents TreemapTileLabelsNoneBarItem1 As DevExpress.DashboardWin.Bars.TreemapTileLabelsNoneBarItem
    Friend WithEvents TreemapTileLabelsArgumentBarItem1 As DevExpress.DashboardWin.Bars.TreemapTileLabelsArgumentBarItem
    Friend WithEvents TreemapTileLabelsValueBarItem1 As DevExpress.DashboardWin.Bars.TreemapTileLabelsValueBarItem
    Friend WithEvents TreemapTileLabelsArgumentAndValueBarItem1 As DevExpress.DashboardWin.Bars.TreemapTileLabelsArgumentAndValueBarItem
    ''' <summary>
    ''' Offers the same four alternatives as the tile label items, but for the tooltip shown over a
    ''' single tile.
    ''' </summary>
    Friend WithEvents TreemapTileTooltipsBarItem1 As DevExpress.DashboardWin.Bars.TreemapTileTooltipsBarItem
    Friend WithEvents TreemapTileTooltipsNoneBarItem1 As DevExpress.DashboardWin.Bars.TreemapTileTooltipsNoneBarItem
    Friend WithEvents TreemapTileTooltipsArgumentBarItem1 As DevExpress.DashboardWin.Bars.TreemapTileTooltipsArgumentBarItem
    Friend WithEvents TreemapTileTooltipsValueBarItem1 As DevExpress.DashboardWin.Bars.TreemapTileTooltipsValueBarItem
    Friend WithEvents TreemapTileTooltipsArgumentAndValueBarItem1 As DevExpress.DashboardWin.Bars.TreemapTileTooltipsArgumentAndValueBarItem
    ''' <summary>
    ''' Group labels apply to the header of a group of tiles rather than to individual tiles, with
    ''' the same four alternatives.
    ''' </summary>
    Friend WithEvents TreemapGroupLabelsBarItem1 As DevExpress.DashboardWin.Bars.TreemapGroupLabelsBarItem
    Friend WithEvents TreemapGroupLabelsNoneBarItem1 As DevExpress.DashboardWin.Bars.TreemapGroupLabelsNoneBarItem
    Friend WithEvents TreemapGroupLabelsArgumentBarItem1 As DevExpress.DashboardWin.Bars.TreemapGroupLabelsArgumentBarItem
    Friend WithEvents TreemapGroupLabelsValueBarItem1 As DevExpress.DashboardWin.Bars.TreemapGroupLabelsValueBarItem
    Friend WithEvents TreemapGroupLabelsArgumentAndValueBarItem1 As DevExpress.DashboardWin.Bars.TreemapGroupLabelsArgumentAndValueBarItem
    ''' <summary>
    ''' Offers the same four alternatives again, for the tooltip of a tile group.
    ''' </summary>
    Friend WithEvents TreemapGroupTooltipsBarItem1 As DevExpress.DashboardWin.Bars.TreemapGroupTooltipsBarItem
    Friend WithEvents TreemapGroupTooltipsNoneBarItem1 As DevExpress.DashboardWin.Bars.TreemapGroupTooltipsNoneBarItem
    Friend WithEvents TreemapGroupTooltipsArgumentBarItem1 As DevExpress.DashboardWin.Bars.TreemapGroupTooltipsArgumentBarItem
    Friend WithEvents TreemapGroupTooltipsValueBarItem1 As DevExpress.DashboardWin.Bars.TreemapGroupTooltipsValueBarItem
    Friend WithEvents TreemapGroupTooltipsArgumentAndValueBarItem1 As DevExpress.DashboardWin.Bars.TreemapGroupTooltipsArgumentAndValueBarItem
    ''' <summary>
    ''' Lets master filter items inside a dashboard item group filter dashboard items outside that
    ''' group.
    ''' </summary>
    Friend WithEvents GroupMasterFilterBarItem1 As DevExpress.DashboardWin.Bars.GroupMasterFilterBarItem
    ''' <summary>
    ''' Shields the items inside a dashboard item group from master filters applied by items outside
    ''' it. It is independent of the item on the previous line.
    ''' </summary>
    Friend WithEvents GroupIgnoreMasterFilterBarItem1 As DevExpress.DashboardWin.Bars.GroupIgnoreMasterFilterBarItem
    ''' <summary>
    ''' From here through the floating-object items, each field is a rich-edit command item. It acts
    ''' on the rich edit control that the text box bar controller is bound to, and it is enabled or
    ''' disabled by that controller according to the current selection.
    ''' </summary>
    Friend WithEvents UndoItem1 As DevExpress.XtraRichEdit.UI.UndoItem
    Friend WithEvents RedoItem1 As DevExpress.XtraRichEdit.UI.RedoItem
    ''' <summary>
    ''' Loads a document file into the bound rich edit control, replacing its current content.
    ''' </summary>
    Friend WithEvents FileOpenItem1 As DevExpress.XtraRichEdit.UI.FileOpenItem
    Friend WithEvents PasteItem1 As DevExpress.XtraRichEdit.UI.PasteItem
    Friend WithEvents CutItem1 As DevExpress.XtraRichEdit.UI.CutItem
    Friend WithEvents CopyItem1 As DevExpress.XtraRichEdit.UI.CopyItem
    ''' <summary>
    ''' Pastes the clipboard content after letting the user pick which of the available formats to
    ''' insert.
    ''' </summary>
    Friend WithEvents PasteSpecialItem1 As DevExpress.XtraRichEdit.UI.PasteSpecialItem
    ''' <summary>
    ''' A button group shows its links as one compact row inside a ribbon page group. The items it
    ''' holds are set by its ItemLinks, not by the order of these declarations.
    ''' </summary>
    Friend WithEvents BarButtonGroup1 As DevExpress.XtraBars.BarButtonGroup
    ''' <summary>
    ''' This is an edit item that has no editor of its own. It displays and edits the font name
    ''' through the repository item declared on the next line, and removing that pairing leaves the
    ''' item without an editor.
    ''' </summary>
    Friend WithEvents ChangeFontNameItem1 As DevExpress.XtraRichEdit.UI.ChangeFontNameItem
    Friend WithEvents RepositoryItemFontEdit1 As DevExpress.XtraEditors.Repository.RepositoryItemFontEdit
    ''' <summary>
    ''' Font size edit item, paired in the same way with the font size repository item on the next
    ''' line.
    ''' </summary>
    Friend WithEvents ChangeFontSizeItem1 As DevExpress.XtraRichEdit.UI.ChangeFontSizeItem
    Friend WithEvents RepositoryItemRichEditFontSizeEdit1 As DevExpress.XtraRichEdit.Design.RepositoryItemRichEditFontSizeEdit
    Friend WithEvents FontSizeIncreaseItem1 As DevExpress.XtraRichEdit.UI.FontSizeIncreaseItem
    Friend WithEvents FontSizeDecreaseItem1 As DevExpress.XtraRichEdit.UI.FontSizeDecreaseItem
    Friend WithEvents BarButtonGroup2 As DevExpress.XtraBars.BarButtonGroup
    ''' <summary>
    ''' Toggle items are check items whose pressed state follows the formatting at the caret or
    ''' selection. Clicking a pressed toggle removes that formatting instead of applying it again.
    ''' </summary>
    Friend WithEvents ToggleFontBoldItem1 As DevExpress.XtraRichEdit.UI.ToggleFontBoldItem
    Friend WithEvents ToggleFontItalicItem1 As DevExpress.XtraRichEdit.UI.ToggleFontItalicItem
    Friend WithEvents ToggleFontUnderlineItem1 As DevExpress.XtraRichEdit.UI.ToggleFontUnderlineItem
    Friend WithEvents ToggleFontDoubleUnderlineItem1 As DevExpress.XtraRichEdit.UI.ToggleFontDoubleUnderlineItem
    Friend WithEvents ToggleFontStrikeoutItem1 As DevExpress.XtraRichEdit.UI.ToggleFontStrikeoutItem
    Friend WithEvents ToggleFontDoubleStrikeoutItem1 As DevExpress.XtraRichEdit.UI.ToggleFontDoubleStrikeoutItem
    Friend WithEvents ToggleFontSuperscriptItem1 As DevExpress.XtraRichEdit.UI.ToggleFontSuperscriptItem
    Friend WithEvents ToggleFontSubscriptItem1 As DevExpress.XtraRichEdit.UI.ToggleFontSubscriptItem
    Friend WithEvents BarButtonGroup3 As DevExpress.XtraBars.BarButtonGroup
    ''' <summary>
    ''' Applies a colour to the selected text. The highlight item on the next line sets the
    ''' background behind the text, not the text colour.
    ''' </summary>
    Friend WithEvents ChangeFontColorItem1 As DevExpress.XtraRichEdit.UI.ChangeFontColorItem
    Friend WithEvents ChangeFontHighlightColorItem1 As DevExpress.XtraRichEdit.UI.ChangeFontHighlightColorItem
    ''' <summary>
    ''' Drop-down for case changes. Its children rewrite the selected characters themselves; the
    ''' toggle-case item swaps upper and lower case letter by letter.
    ''' </summary>
    Friend WithEvents ChangeTextCaseItem1 As DevExpress.XtraRichEdit.UI.ChangeTextCaseItem
    Friend WithEvents MakeTextUpperCaseItem1 As DevExpress.XtraRichEdit.UI.MakeTextUpperCaseItem
    Friend WithEvents MakeTextLowerCaseItem1 As DevExpress.XtraRichEdit.UI.MakeTextLowerCaseItem
    Friend WithEvents CapitalizeEachWordCaseItem1 As DevExpress.XtraRichEdit.UI.CapitalizeEachWordCaseItem
    Friend WithEvents ToggleTextCaseItem1 As DevExpress.XtraRichEdit.UI.ToggleTextCaseItem
    ''' <summary>
    ''' Removes direct character formatting from the selection and leaves the text itself unchanged.
    ''' </summary>
    Friend WithEvents ClearFormattingItem1 As DevExpress.XtraRichEdit.UI.ClearFormattingItem
    Friend WithEvents BarButtonGroup4 As DevExpress.XtraBars.BarButtonGroup
    Friend WithEvents ToggleBulletedListItem1 As DevExpress.XtraRichEdit.UI.ToggleBulletedListItem
    Friend WithEvents ToggleNumberingListItem1 As DevExpress.XtraRichEdit.UI.ToggleNumberingListItem
    Friend WithEvents ToggleMultiLevelListItem1 As DevExpress.XtraRichEdit.UI.ToggleMultiLevelListItem
    Friend WithEvents BarButtonGroup5 As DevExpress.XtraBars.BarButtonGroup
    Friend WithEvents DecreaseIndentItem1 As DevExpress.XtraRichEdit.UI.DecreaseIndentItem
    Friend WithEvents IncreaseIndentItem1 As DevExpress.XtraRichEdit.UI.IncreaseIndentItem
    ''' <summary>
    ''' Shows or hides marks for spaces, tabs and paragraph ends. This affects the display only and
    ''' does not change document content.
    ''' </summary>
    Friend WithEvents ToggleShowWhitespaceItem1 As DevExpress.XtraRichEdit.UI.ToggleShowWhitespaceItem
    Friend WithEvents BarButtonGroup6 As DevExpress.XtraBars.BarButtonGroup
    ''' <summary>
    ''' These four alignment items are alternatives for the paragraphs in the selection, so pressing
    ''' one releases whichever was pressed before.
    ''' </summary>
    Friend WithEvents ToggleParagraphAlignmentLeftItem1 As DevExpress.XtraRichEdit.UI.ToggleParagraphAlignmentLeftItem
    Friend WithEvents ToggleParagraphAlignmentCenterItem1 As DevExpress.XtraRichEdit.UI.ToggleParagraphAlignmentCenterItem
    Friend WithEvents ToggleParagraphAlignmentRightItem1 As DevExpress.XtraRichEdit.UI.ToggleParagraphAlignmentRightItem
    Friend WithEvents ToggleParagraphAlignmentJustifyItem1 As DevExpress.XtraRichEdit.UI.ToggleParagraphAlignmentJustifyItem
    Friend WithEvents BarButtonGroup7 As DevExpress.XtraBars.BarButtonGroup
    ''' <summary>
    ''' Line spacing drop-down. Its children set single, one-and-a-half (the Sesquialteral item) or
    ''' double spacing, and the form item opens a dialog for any other value.
    ''' </summary>
    Friend WithEvents ChangeParagraphLineSpacingItem1 As DevExpress.XtraRichEdit.UI.ChangeParagraphLineSpacingItem
    Friend WithEvents SetSingleParagraphSpacingItem1 As DevExpress.XtraRichEdit.UI.SetSingleParagraphSpacingItem
    Friend WithEvents SetSesquialteralParagraphSpacingItem1 As DevExpress.XtraRichEdit.UI.SetSesquialteralParagraphSpacingItem
    Friend WithEvents SetDoubleParagraphSpacingItem1 As DevExpress.XtraRichEdit.UI.SetDoubleParagraphSpacingItem
    Friend WithEvents ShowLineSpacingFormItem1 As DevExpress.XtraRichEdit.UI.ShowLineSpacingFormItem
    ''' <summary>
    ''' Adds or removes the space above the selected paragraphs. The After pair below does the same
    ''' for the space beneath them, and each of the four is a separate command.
    ''' </summary>
    Friend WithEvents AddSpacingBeforeParagraphItem1 As DevExpress.XtraRichEdit.UI.AddSpacingBeforeParagraphItem
    Friend WithEvents RemoveSpacingBeforeParagraphItem1 As DevExpress.XtraRichEdit.UI.RemoveSpacingBeforeParagraphItem
    Friend WithEvents AddSpacingAfterParagraphItem1 As DevExpress.XtraRichEdit.UI.AddSpacingAfterParagraphItem
    Friend WithEvents RemoveSpacingAfterParagraphItem1 As DevExpress.XtraRichEdit.UI.RemoveSpacingAfterParagraphItem
    Friend WithEvents ChangeParagraphBackColorItem1 As DevExpress.XtraRichEdit.UI.ChangeParagraphBackColorItem
    ''' <summary>
    ''' Gallery of document styles applied to the current paragraph or selection.
    ''' </summary>
    Friend WithEvents GalleryChangeStyleItem1 As DevExpress.XtraRichEdit.UI.GalleryChangeStyleItem
    ''' <summary>
    ''' Find and Replace open the editor's search dialogs over the bound document.
    ''' </summary>
    Friend WithEvents FindItem1 As DevExpress.XtraRichEdit.UI.FindItem
    Friend WithEvents ReplaceItem1 As DevExpress.XtraRichEdit.UI.ReplaceItem
    Friend WithEvents InsertTableItem1 As DevExpress.XtraRichEdit.UI.InsertTableItem
    ''' <summary>
    ''' Inserts an inline picture that flows with the text. The floating picture on the next line is
    ''' instead positioned by the wrap, alignment and order items further down.
    ''' </summary>
    Friend WithEvents InsertPictureItem1 As DevExpress.XtraRichEdit.UI.InsertPictureItem
    Friend WithEvents InsertFloatingPictureItem1 As DevExpress.XtraRichEdit.UI.InsertFloatingPictureItem
    Friend WithEvents InsertBookmarkItem1 As DevExpress.XtraRichEdit.UI.InsertBookmarkItem
    Friend WithEvents InsertHyperlinkItem1 As DevExpress.XtraRichEdit.UI.InsertHyperlinkItem
    Friend WithEvents InsertSymbolItem1 As DevExpress.XtraRichEdit.UI.InsertSymbolItem
    ''' <summary>
    ''' Sets the page background colour of the document in the bound editor.
    ''' </summary>
    Friend WithEvents ChangePageColorItem1 As DevExpress.XtraRichEdit.UI.ChangePageColorItem
    ''' <summary>
    ''' Table style option toggles. Each one turns a part of the table style on or off for the table
    ''' at the caret: special first row, last row, banded rows, and the matching column options.
    ''' </summary>
    Friend WithEvents ToggleFirstRowItem1 As DevExpress.XtraRichEdit.UI.ToggleFirstRowItem
    Friend WithEvents ToggleLastRowItem1 As DevExpress.XtraRichEdit.UI.ToggleLastRowItem
    Friend WithEvents ToggleBandedRowsItem1 As DevExpress.XtraRichEdit.UI.ToggleBandedRowsItem
    Friend WithEvents ToggleFirstColumnItem1 As DevExpress.XtraRichEdit.UI.ToggleFirstColumnItem
    Friend WithEvents ToggleLastColumnItem1 As DevExpress.XtraRichEdit.UI.ToggleLastColumnItem
    Friend WithEvents ToggleBandedColumnsItem1 As DevExpress.XtraRichEdit.UI.ToggleBandedColumnsItem
    ''' <summary>
    ''' Gallery of table styles. Its result depends on the style option toggles above.
    ''' </summary>
    Friend WithEvents GalleryChangeTableStyleItem1 As DevExpress.XtraRichEdit.UI.GalleryChangeTableStyleItem
    ''' <summary>
    ''' The border line style and weight edit items, with their repository items, set the pen that
    ''' the border toggle items below apply to the selected cells.
    ''' </summary>
    Friend WithEvents ChangeTableBorderLineStyleItem1 As DevExpress.XtraRichEdit.UI.ChangeTableBorderLineStyleItem
    Friend WithEvents RepositoryItemBorderLineStyle1 As DevExpress.XtraRichEdit.Forms.Design.RepositoryItemBorderLineStyle
    Friend WithEvents ChangeTableBorderLineWeightItem1 As DevExpress.XtraRichEdit.UI.ChangeTableBorderLineWeightItem
    Friend WithEvents RepositoryItemBorderLineWeight1 As DevExpress.XtraRichEdit.Forms.Design.RepositoryItemBorderLineWeight
    Friend WithEvents ChangeTableBorderColorItem1 As DevExpress.XtraRichEdit.UI.ChangeTableBorderColorItem
    ''' <summary>
    ''' Borders drop-down. Each child toggles one border side or group of sides on the selected
    ''' cells, and the reset item clears the borders of the selected cells.
    ''' </summary>
    Friend WithEvents ChangeTableBordersItem1 As DevExpress.XtraRichEdit.UI.ChangeTableBordersItem
    Friend WithEvents ToggleTableCellsBottomBorderItem1 As DevExpress.XtraRichEdit.UI.ToggleTableCellsBottomBorderItem
    Friend WithEvents ToggleTableCellsTopBorderItem1 As DevExpress.XtraRichEdit.UI.ToggleTableCellsTopBorderItem
    Friend WithEvents ToggleTableCellsLeftBorderItem1 As DevExpress.XtraRichEdit.UI.ToggleTableCellsLeftBorderItem
    Friend WithEvents ToggleTableCellsRightBorderItem1 As DevExpress.XtraRichEdit.UI.ToggleTableCellsRightBorderItem
    Friend WithEvents ResetTableCellsAllBordersItem1 As DevExpress.XtraRichEdit.UI.ResetTableCellsAllBordersItem
    Friend WithEvents ToggleTableCellsAllBordersItem1 As DevExpress.XtraRichEdit.UI.ToggleTableCellsAllBordersItem
    Friend WithEvents ToggleTableCellsOutsideBorderItem1 As DevExpress.XtraRichEdit.UI.ToggleTableCellsOutsideBorderItem
    Friend WithEvents ToggleTableCellsInsideBorderItem1 As DevExpress.XtraRichEdit.UI.ToggleTableCellsInsideBorderItem
    Friend WithEvents ToggleTableCellsInsideHorizontalBorderItem1 As DevExpress.XtraRichEdit.UI.ToggleTableCellsInsideHorizontalBorderItem
    Friend WithEvents ToggleTableCellsInsideVerticalBorderItem1 As DevExpress.XtraRichEdit.UI.ToggleTableCellsInsideVerticalBorderItem
    ''' <summary>
    ''' Shows or hides grid lines for cells that have no borders. This affects the display only and
    ''' not the printed document.
    ''' </summary>
    Friend WithEvents ToggleShowTableGridLinesItem1 As DevExpress.XtraRichEdit.UI.ToggleShowTableGridLinesItem
    Friend WithEvents ChangeTableCellsShadingItem1 As DevExpress.XtraRichEdit.UI.ChangeTableCellsShadingItem
    ''' <summary>
    ''' Select drop-down. Its children extend the selection to the current cell, column, row or
    ''' whole table.
    ''' </summary>
    Friend WithEvents SelectTableElementsItem1 As DevExpress.XtraRichEdit.UI.SelectTableElementsItem
    Friend WithEvents SelectTableCellItem1 As DevExpress.XtraRichEdit.UI.SelectTableCellItem
    Friend WithEvents SelectTableColumnItem1 As DevExpress.XtraRichEdit.UI.SelectTableColumnItem
    Friend WithEvents SelectTableRowItem1 As DevExpress.XtraRichEdit.UI.SelectTableRowItem
    Friend WithEvents SelectTableItem1 As DevExpress.XtraRichEdit.UI.SelectTableItem
    ''' <summary>
    ''' Opens the table properties dialog for the table at the caret.
    ''' </summary>
    Friend WithEvents ShowTablePropertiesFormItem1 As DevExpress.XtraRichEdit.UI.ShowTablePropertiesFormItem
    ''' <summary>
    ''' Delete drop-down. The cells item asks how to shift the remaining cells, while the column,
    ''' row and table items delete without asking.
    ''' </summary>
    Friend WithEvents DeleteTableElementsItem1 As DevExpress.XtraRichEdit.UI.DeleteTableElementsItem
    Friend WithEvents ShowDeleteTableCellsFormItem1 As DevExpress.XtraRichEdit.UI.ShowDeleteTableCellsFormItem
    Friend WithEvents DeleteTableColumnsItem1 As DevExpress.XtraRichEdit.UI.DeleteTableColumnsItem
    Friend WithEvents DeleteTableRowsItem1 As DevExpress.XtraRichEdit.UI.DeleteTableRowsItem
    Friend WithEvents DeleteTableItem1 As DevExpress.XtraRichEdit.UI.DeleteTableItem
    ''' <summary>
    ''' These four items insert a row or column relative to the cell that holds the caret.
    ''' </summary>
    Friend WithEvents InsertTableRowAboveItem1 As DevExpress.XtraRichEdit.UI.InsertTableRowAboveItem
    Friend WithEvents InsertTableRowBelowItem1 As DevExpress.XtraRichEdit.UI.InsertTableRowBelowItem
    Friend WithEvents InsertTableColumnToLeftItem1 As DevExpress.XtraRichEdit.UI.InsertTableColumnToLeftItem
    Friend WithEvents InsertTableColumnToRightItem1 As DevExpress.XtraRichEdit.UI.InsertTableColumnToRightItem
    ''' <summary>
    ''' Merges the selected cells into one cell. The split cells item opens a dialog for the new row
    ''' and column counts.
    ''' </summary>
    Friend WithEvents MergeTableCellsItem1 As DevExpress.XtraRichEdit.UI.MergeTableCellsItem
    Friend WithEvents ShowSplitTableCellsForm1 As DevExpress.XtraRichEdit.UI.ShowSplitTableCellsForm
    ''' <summary>
    ''' Splits the table into two tables at the row that holds the caret.
    ''' </summary>
    Friend WithEvents SplitTableItem1 As DevExpress.XtraRichEdit.UI.SplitTableItem
    ''' <summary>
    ''' Autofit drop-down. Its three children are alternatives: size to contents, size to the
    ''' window, or keep fixed column widths.
    ''' </summary>
    Friend WithEvents ToggleTableAutoFitItem1 As DevExpress.XtraRichEdit.UI.ToggleTableAutoFitItem
    Friend WithEvents ToggleTableAutoFitContentsItem1 As DevExpress.XtraRichEdit.UI.ToggleTableAutoFitContentsItem
    Friend WithEvents ToggleTableAutoFitWindowItem1 As DevExpress.XtraRichEdit.UI.ToggleTableAutoFitWindowItem
    Friend WithEvents ToggleTableFixedColumnWidthItem1 As DevExpress.XtraRichEdit.UI.ToggleTableFixedColumnWidthItem
    ''' <summary>
    ''' These nine cell alignment items form a grid that combines top, middle or bottom with left,
    ''' center or right. Only one of them applies to a cell at a time.
    ''' </summary>
    Friend WithEvents ToggleTableCellsTopLeftAlignmentItem1 As DevExpress.XtraRichEdit.UI.ToggleTableCellsTopLeftAlignmentItem
    Friend WithEvents ToggleTableCellsMiddleLeftAlignmentItem1 As DevExpress.XtraRichEdit.UI.ToggleTableCellsMiddleLeftAlignmentItem
    Friend WithEvents ToggleTableCellsBottomLeftAlignmentItem1 As DevExpress.XtraRichEdit.UI.ToggleTableCellsBottomLeftAlignmentItem
    Friend WithEvents ToggleTableCellsTopCenterAlignmentItem1 As DevExpress.XtraRichEdit.UI.ToggleTableCellsTopCenterAlignmentItem
    Friend WithEvents ToggleTableCellsMiddleCenterAlignmentItem1 As DevExpress.XtraRichEdit.UI.ToggleTableCellsMiddleCenterAlignmentItem
    Friend WithEvents ToggleTableCellsBottomCenterAlignmentItem1 As DevExpress.XtraRichEdit.UI.ToggleTableCellsBottomCenterAlignmentItem
    Friend WithEvents ToggleTableCellsTopRightAlignmentItem1 As DevExpress.XtraRichEdit.UI.ToggleTableCellsTopRightAlignmentItem
    Friend WithEvents ToggleTableCellsMiddleRightAlignmentItem1 As DevExpress.XtraRichEdit.UI.ToggleTableCellsMiddleRightAlignmentItem
    Friend WithEvents ToggleTableCellsBottomRightAlignmentItem1 As DevExpress.XtraRichEdit.UI.ToggleTableCellsBottomRightAlignmentItem
    ''' <summary>
    ''' Opens the table options dialog for table-wide cell margins and spacing.
    ''' </summary>
    Friend WithEvents ShowTableOptionsFormItem1 As DevExpress.XtraRichEdit.UI.ShowTableOptionsFormItem
    ''' <summary>
    ''' Fill and outline settings for the selected floating object. The outline weight item edits
    ''' its value through the repository item declared below it.
    ''' </summary>
    Friend WithEvents ChangeFloatingObjectFillColorItem1 As DevExpress.XtraRichEdit.UI.ChangeFloatingObjectFillColorItem
    Friend WithEvents ChangeFloatingObjectOutlineColorItem1 As DevExpress.XtraRichEdit.UI.ChangeFloatingObjectOutlineColorItem
    Friend WithEvents ChangeFloatingObjectOutlineWeightItem1 As DevExpress.XtraRichEdit.UI.ChangeFloatingObjectOutlineWeightItem
    Friend WithEvents RepositoryItemFloatingObjectOutlineWeight1 As DevExpress.XtraRichEdit.Forms.Design.RepositoryItemFloatingObjectOutlineWeight
    ''' <summary>
    ''' Text wrap drop-down for a floating object. The six children that follow are alternatives
    ''' that decide how the surrounding text flows around or past it.
    ''' </summary>
    Friend WithEvents ChangeFloatingObjectTextWrapTypeItem1 As DevExpress.XtraRichEdit.UI.ChangeFloatingObjectTextWrapTypeItem
    Friend WithEvents SetFloatingObjectSquareTextWrapTypeItem1 As DevExpress.XtraRichEdit.UI.SetFloatingObjectSquareTextWrapTypeItem
    Friend WithEvents SetFloatingObjectTightTextWrapTypeItem1 As DevExpress.XtraRichEdit.UI.SetFloatingObjectTightTextWrapTypeItem
    Friend WithEvents SetFloatingObjectThroughTextWrapTypeItem1 As DevExpress.XtraRichEdit.UI.SetFloatingObjectThroughTextWrapTypeItem
    Friend WithEvents SetFloatingObjectTopAndBottomTextWrapTypeItem1 As DevExpress.XtraRichEdit.UI.SetFloatingObjectTopAndBottomTextWrapTypeItem
    Friend WithEvents SetFloatingObjectBehindTextWrapTypeItem1 As DevExpress.XtraRichEdit.UI.SetFloatingObjectBehindTextWrapTypeItem
    Friend WithEvents SetFloatingObjectInFrontOfTextWrapTypeItem1 As DevExpress.XtraRichEdit.UI.SetFloatingObjectInFrontOfTextWrapTypeItem
    ''' <summary>
    ''' Alignment drop-down for a floating object. Its nine children combine top, middle or bottom
    ''' with left, center or right.
    ''' </summary>
    Friend WithEvents ChangeFloatingObjectAlignmentItem1 As DevExpress.XtraRichEdit.UI.ChangeFloatingObjectAlignmentItem
    Friend WithEvents SetFloatingObjectTopLeftAlignmentItem1 As DevExpress.XtraRichEdit.UI.SetFloatingObjectTopLeftAlignmentItem
    Friend WithEvents SetFloatingObjectTopCenterAlignmentItem1 As DevExpress.XtraRichEdit.UI.SetFloatingObjectTopCenterAlignmentItem
    Friend WithEvents SetFloatingObjectTopRightAlignmentItem1 As DevExpress.XtraRichEdit.UI.SetFloatingObjectTopRightAlignmentItem
    Friend WithEvents SetFloatingObjectMiddleLeftAlignmentItem1 As DevExpress.XtraRichEdit.UI.SetFloatingObjectMiddleLeftAlignmentItem
    Friend WithEvents SetFloatingObjectMiddleCenterAlignmentItem1 As DevExpress.XtraRichEdit.UI.SetFloatingObjectMiddleCenterAlignmentItem
    Friend WithEvents SetFloatingObjectMiddleRightAlignmentItem1 As DevExpress.XtraRichEdit.UI.SetFloatingObjectMiddleRightAlignmentItem
    Friend WithEvents SetFloatingObjectBottomLeftAlignmentItem1 As DevExpress.XtraRichEdit.UI.SetFloatingObjectBottomLeftAlignmentItem
    Friend WithEvents SetFloatingObjectBottomCenterAlignmentItem1 As DevExpress.XtraRichEdit.UI.SetFloatingObjectBottomCenterAlignmentItem
    Friend WithEvents SetFloatingObjectBottomRightAlignmentItem1 As DevExpress.XtraRichEdit.UI.SetFloatingObjectBottomRightAlignmentItem
    ''' <summary>
    ''' Stacking order commands. Each sub item groups a one-step move, a move to the end of the
    ''' stack, and a move in front of or behind the text layer.
    ''' </summary>
    Friend WithEvents FloatingObjectBringForwardSubItem1 As DevExpress.XtraRichEdit.UI.FloatingObjectBringForwardSubItem
    Friend WithEvents FloatingObjectBringForwardItem1 As DevExpress.XtraRichEdit.UI.FloatingObjectBringForwardItem
    Friend WithEvents FloatingObjectBringToFrontItem1 As DevExpress.XtraRichEdit.UI.FloatingObjectBringToFrontItem
    Friend WithEvents FloatingObjectBringInFrontOfTextItem1 As DevExpress.XtraRichEdit.UI.FloatingObjectBringInFrontOfTextItem
    Friend WithEvents FloatingObjectSendBackwardSubItem1 As DevExpress.XtraRichEdit.UI.FloatingObjectSendBackwardSubItem
    Friend WithEvents FloatingObjectSendBackwardItem1 As DevExpress.XtraRichEdit.UI.FloatingObjectSendBackwardItem
    Friend WithEvents FloatingObjectSendToBackItem1 As DevExpress.XtraRichEdit.UI.FloatingObjectSendToBackItem
    Friend WithEvents FloatingObjectSendBehindTextItem1 As DevExpress.XtraRichEdit.UI.FloatingObjectSendBehindTextItem
    ''' <summary>
    ''' Contextual page category that the dashboard ribbon shows only while a pivot dashboard item
    ''' is selected.
    ''' </summary>
    Friend WithEvents PivotToolsRibbonPageCategory1 As DevExpress.DashboardWin.Bars.PivotToolsRibbonPageCategory
    ''' <summary>
    ''' Data ribbon page holding the dashboard filtering group.
    ''' </summary>
    Friend WithEvents DataRibbonPage1 As DevExpress.DashboardWin.Bars.DataRibbonPage
    Friend WithEvents FilteringRibbonPageGroup1 As DevExpress.DashboardWin.Bars.FilteringRibbonPageGroup
    ''' <summary>
    ''' Rich-edit insert groups for illustrations, links and symbols. They host the insert picture,
    ''' hyperlink, bookmark and symbol items declared above.
    ''' </summary>
    Friend WithEvents IllustrationsRibbonPageGroup1 As DevExpress.XtraRichEdit.UI.IllustrationsRibbonPageGroup
    Friend WithEvents LinksRibbonPageGroup1 As DevExpress.XtraRichEdit.UI.LinksRibbonPageGroup
    Friend WithEvents SymbolsRibbonPageGroup1 As DevExpress.XtraRichEdit.UI.SymbolsRibbonPageGroup
    Friend WithEvents PageLayoutRibbonPage1 As DevExpress.XtraRichEdit.UI.PageLayoutRibbonPage
    Friend WithEvents PageBackgroundRibbonPageGroup1 As DevExpress.XtraRichEdit.UI.PageBackgroundRibbonPageGroup
    ''' <summary>
    ''' The table design and table layout pages are contextual rich-edit pages, which the ribbon
    ''' shows only while the caret is inside a table.
    ''' </summary>
    Friend WithEvents TableDesignRibbonPage1 As DevExpress.XtraRichEdit.UI.TableDesignRibbonPage
    Friend WithEvents TableStyleOptionsRibbonPageGroup1 As DevExpress.XtraRichEdit.UI.TableStyleOptionsRibbonPageGroup
    Friend WithEvents TableStylesRibbonPageGroup1 As DevExpress.XtraRichEdit.UI.TableStylesRibbonPageGroup
    Friend WithEvents TableDrawBordersRibbonPageGroup1 As DevExpress.XtraRichEdit.UI.TableDrawBordersRibbonPageGroup
    Friend WithEvents TableLayoutRibbonPage1 As DevExpress.XtraRichEdit.UI.TableLayoutRibbonPage
    Friend WithEvents TableTableRibbonPageGroup1 As DevExpress.XtraRichEdit.UI.TableTableRibbonPageGroup
    Friend WithEvents TableRowsAndColumnsRibbonPageGroup1 As DevExpress.XtraRichEdit.UI.TableRowsAndColumnsRibbonPageGroup
    Friend WithEvents TableMergeRibbonPageGroup1 As DevExpress.XtraRichEdit.UI.TableMergeRibbonPageGroup
    Friend WithEvents TableCellSizeRibbonPageGroup1 As DevExpress.XtraRichEdit.UI.TableCellSizeRibbonPageGroup
    Friend WithEvents TableAlignmentRibbonPageGroup1 As DevExpress.XtraRichEdit.UI.TableAlignmentRibbonPageGroup
    ''' <summary>
    ''' Contextual format page with groups for shape styles and arrangement, shown while a floating
    ''' picture is selected.
    ''' </summary>
    Friend WithEvents FloatingPictureToolsFormatPage1 As DevExpress.XtraRichEdit.UI.FloatingPictureToolsFormatPage
    Friend WithEvents FloatingPictureToolsShapeStylesPageGroup1 As DevExpress.XtraRichEdit.UI.FloatingPictureToolsShapeStylesPageGroup
    Friend WithEvents FloatingPictureToolsArrangePageGroup1 As DevExpress.XtraRichEdit.UI.FloatingPictureToolsArrangePageGroup
    ''' <summary>
    ''' Dashboard Home page. Its groups hold the file, history, insert, item and group operation,
    ''' and design commands of the dashboard designer.
    ''' </summary>
    Friend WithEvents HomeRibbonPage1 As DevExpress.DashboardWin.Bars.HomeRibbonPage
    Friend WithEvents FileRibbonPageGroup1 As DevExpress.DashboardWin.Bars.FileRibbonPageGroup
    ''' <summary>
    ''' Places undo and redo in the ribbon's quick access toolbar, separate from the history group
    ''' on the Home page.
    ''' </summary>
    Friend WithEvents QuickAccessHistoryRibbonPageGroup1 As DevExpress.DashboardWin.Bars.QuickAccessHistoryRibbonPageGroup
    Friend WithEvents HistoryRibbonPageGroup1 As DevExpress.DashboardWin.Bars.HistoryRibbonPageGroup
    Friend WithEvents InsertRibbonPageGroup1 As DevExpress.DashboardWin.Bars.InsertRibbonPageGroup
    Friend WithEvents ItemOperationRibbonPageGroup1 As DevExpress.DashboardWin.Bars.ItemOperationRibbonPageGroup
    Friend WithEvents GroupOperationRibbonPageGroup1 As DevExpress.DashboardWin.Bars.GroupOperationRibbonPageGroup
    Friend WithEvents DashboardDesignRibbonPageGroup1 As DevExpress.DashboardWin.Bars.DashboardDesignRibbonPageGroup
    ''' <summary>
    ''' Dashboard data source page. Its groups manage data sources, SQL queries, extract sources and
    ''' data source level filtering.
    ''' </summary>
    Friend WithEvents DataSourceRibbonPage1 As DevExpress.DashboardWin.Bars.DataSourceRibbonPage
    Friend WithEvents DataSourceRibbonPageGroup1 As DevExpress.DashboardWin.Bars.DataSourceRibbonPageGroup
    Friend WithEvents SqlDataSourceQueryRibbonPageGroup1 As DevExpress.DashboardWin.Bars.SqlDataSourceQueryRibbonPageGroup
    Friend WithEvents ExtractSourceRibbonPageGroup1 As DevExpress.DashboardWin.Bars.ExtractSourceRibbonPageGroup
    Friend WithEvents DataSourceFilteringRibbonPageGroup1 As DevExpress.DashboardWin.Bars.DataSourceFilteringRibbonPageGroup
    ''' <summary>
    ''' View page whose skins group changes the visual skin of the ribbon and its host.
    ''' </summary>
    Friend WithEvents ViewRibbonPage1 As DevExpress.DashboardWin.Bars.ViewRibbonPage
    Friend WithEvents SkinsRibbonPageGroup1 As DevExpress.DashboardWin.Bars.SkinsRibbonPageGroup
    ''' <summary>
    ''' Binds every DashboardWin.Bars item to the dashboard designer set as its target control.
    ''' Until that control is set, those items have nothing to act on and stay inert.
    ''' </summary>
    Friend WithEvents DashboardBarController1 As DashboardBarController
    ''' <summary>
    ''' Binds every rich-edit item declared above to the text box editor, the same way the dashboard
    ''' controller serves the dashboard items.
    ''' </summary>
    Friend WithEvents TextBoxEditorBarController1 As TextBoxEditorBarController
    ''' <summary>
    ''' This is a plain BarButtonItem rather than a library command item, so clicking it does
    ''' something only through an ItemClick handler. Declaring it WithEvents lets this class attach
    ''' that handler with a Handles clause.
    ''' </summary>
    Friend WithEvents SaveAndApplyBarButtonItem1 As BarButtonItem
    ''' <summary>
    ''' Another plain button with no library command behind it, so its click likewise depends on an
    ''' ItemClick handler.
    ''' </summary>
    Friend WithEvents MinetraReportBarButtonItem As BarButtonItem
    ''' <summary>
    ''' Ribbon page group that can host the two plain buttons above. Which page it appears on
    ''' depends on the ribbon's page setup, not on this declaration.
    ''' </summary>
    Friend WithEvents MinetraRibbonPageGroup As RibbonPageGroup

    ''' <summary>
    ''' Starts as False when the form is created, so any code that reads it sees False until
    ''' something assigns it.
    ''' </summary>
    Private IsEditing As Boolean
    ''' <summary>
    ''' Also starts as False and is independent of the flag above.
    ''' </summary>
    Private WasActivate As Boolean
    ''' <summary>
    ''' Starts as False, like the other two flags.
    ''' </summary>
    Private m_FromDashboard As Boolean
    ''' <summary>
    ''' These two strings start as Nothing. Code that reads them must allow for Nothing before
    ''' calling string members on them.
    ''' </summary>
    Private m_DashboardXMLName As String
    Private m_DashboardXMLContent As String
    ''' <summary>
    ''' Starts as Nothing. The list must be created before calling Add or looping over it with For
    ''' Each, otherwise a NullReferenceException is thrown, and its element type comes from the
    ''' entity-objects import.
    ''' </summary>
    Private m_AllQuestions As List(Of CLS_ReportQuestionInfo)

End Class
End Namespace
