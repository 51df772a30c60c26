Namespace eBOOK.Forms
Partial Class xEBD480010
    Inherits LORVAVEX.MINETRA.WinForms.eBOOK.Forms.eBookGeneralRibbonForm

    Friend WithEvents MapLegendPositionPageGroup3 As DevExpress.DashboardWin.Bars.MapLegendPositionPageGroup
    Friend WithEvents WeightedLegendPageGroup2 As DevExpress.DashboardWin.Bars.WeightedLegendPageGroup
    Friend WithEvents PieMapOptionsPageGroup1 As DevExpress.DashboardWin.Bars.PieMapOptionsPageGroup
    Friend WithEvents ColoringOptionsRibbonPageGroup5 As DevExpress.DashboardWin.Bars.ColoringOptionsRibbonPageGroup
    Friend WithEvents FilterElementToolsRibbonPageCategory1 As DevExpress.DashboardWin.Bars.FilterElementToolsRibbonPageCategory
    Friend WithEvents DataRibbonPage13 As DevExpress.DashboardWin.Bars.DataRibbonPage
    Friend WithEvents FilteringRibbonPageGroup13 As DevExpress.DashboardWin.Bars.FilteringRibbonPageGroup
    Friend WithEvents InteractivitySettingsRibbonPageGroup13 As DevExpress.DashboardWin.Bars.InteractivitySettingsRibbonPageGroup
    Friend WithEvents DashboardItemDesignRibbonPage13 As DevExpress.DashboardWin.Bars.DashboardItemDesignRibbonPage
    Friend WithEvents CommonItemDesignRibbonPageGroup13 As DevExpress.DashboardWin.Bars.CommonItemDesignRibbonPageGroup
    Friend WithEvents FilterElementTypeRibbonPageGroup1 As DevExpress.DashboardWin.Bars.FilterElementTypeRibbonPageGroup
    Friend WithEvents FilterElementItemOptionsRibbonPageGroup1 As DevExpress.DashboardWin.Bars.FilterElementItemOptionsRibbonPageGroup
    Friend WithEvents TreeViewOptionsRibbonPageGroup1 As DevExpress.DashboardWin.Bars.TreeViewOptionsRibbonPageGroup
    Friend WithEvents TreeViewLayoutRibbonPageGroup1 As DevExpress.DashboardWin.Bars.TreeViewLayoutRibbonPageGroup
    Friend WithEvents BoundImageToolsRibbonPageCategory1 As DevExpress.DashboardWin.Bars.BoundImageToolsRibbonPageCategory
    Friend WithEvents DataRibbonPage14 As DevExpress.DashboardWin.Bars.DataRibbonPage
    Friend WithEvents FilteringRibbonPageGroup14 As DevExpress.DashboardWin.Bars.FilteringRibbonPageGroup
    Friend WithEvents InteractivitySettingsRibbonPageGroup14 As DevExpress.DashboardWin.Bars.InteractivitySettingsRibbonPageGroup
    Friend WithEvents DashboardItemDesignRibbonPage14 As DevExpress.DashboardWin.Bars.DashboardItemDesignRibbonPage
    Friend WithEvents CommonItemDesignRibbonPageGroup14 As DevExpress.DashboardWin.Bars.CommonItemDesignRibbonPageGroup
    Friend WithEvents ImageSizeModeRibbonPageGroup1 As DevExpress.DashboardWin.Bars.ImageSizeModeRibbonPageGroup
    Friend WithEvents ImageAlignmentRibbonPageGroup1 As DevExpress.DashboardWin.Bars.ImageAlignmentRibbonPageGroup
    Friend WithEvents TextBoxToolsRibbonPageCategory1 As DevExpress.DashboardWin.Bars.TextBoxToolsRibbonPageCategory
    Friend WithEvents DataRibbonPage15 As DevExpress.DashboardWin.Bars.DataRibbonPage
    Friend WithEvents FilteringRibbonPageGroup15 As DevExpress.DashboardWin.Bars.FilteringRibbonPageGroup
    Friend WithEvents InteractivitySettingsRibbonPageGroup15 As DevExpress.DashboardWin.Bars.InteractivitySettingsRibbonPageGroup
    Friend WithEvents DashboardItemDesignRibbonPage15 As DevExpress.DashboardWin.Bars.DashboardItemDesignRibbonPage
    Friend WithEvents CommonItemDesignRibbonPageGroup15 As DevExpress.DashboardWin.Bars.CommonItemDesignRibbonPageGroup
    Friend WithEvents TextBoxEditingRibbonPageGroup1 As DevExpress.DashboardWin.Bars.TextBoxEditingRibbonPageGroup
    Friend WithEvents TreemapToolsRibbonPageCategory1 As DevExpress.DashboardWin.Bars.TreemapToolsRibbonPageCategory
    Friend WithEvents DataRibbonPage16 As DevExpress.DashboardWin.Bars.DataRibbonPage
    Friend WithEvents FilteringRibbonPageGroup16 As DevExpress.DashboardWin.Bars.FilteringRibbonPageGroup
    Friend WithEvents MasterFilterRibbonPageGroup11 As DevExpress.DashboardWin.Bars.MasterFilterRibbonPageGroup
    Friend WithEvents InteractivitySettingsRibbonPageGroup16 As DevExpress.DashboardWin.Bars.InteractivitySettingsRibbonPageGroup
    Friend WithEvents DashboardItemDesignRibbonPage16 As DevExpress.DashboardWin.Bars.DashboardItemDesignRibbonPage
    Friend WithEvents CommonItemDesignRibbonPageGroup16 As DevExpress.DashboardWin.Bars.CommonItemDesignRibbonPageGroup
    Friend WithEvents TreemapLayoutRibbonPageGroup1 As DevExpress.DashboardWin.Bars.TreemapLayoutRibbonPageGroup
    Friend WithEvents TreemapTileLabelsRibbonPageGroup1 As DevExpress.DashboardWin.Bars.TreemapTileLabelsRibbonPageGroup
    Friend WithEvents TreemapGroupLabelsRibbonPageGroup1 As DevExpress.DashboardWin.Bars.TreemapGroupLabelsRibbonPageGroup
    Friend WithEvents ColoringOptionsRibbonPageGroup6 As DevExpress.DashboardWin.Bars.ColoringOptionsRibbonPageGroup
    Friend WithEvents ImageToolsRibbonPageCategory1 As DevExpress.DashboardWin.Bars.ImageToolsRibbonPageCategory
    Friend WithEvents DashboardItemDesignRibbonPage17 As DevExpress.DashboardWin.Bars.DashboardItemDesignRibbonPage
    Friend WithEvents CommonItemDesignRibbonPageGroup17 As DevExpress.DashboardWin.Bars.CommonItemDesignRibbonPageGroup
    Friend WithEvents ImageOpenRibbonPageGroup1 As DevExpress.DashboardWin.Bars.ImageOpenRibbonPageGroup
    Friend WithEvents ImageSizeModeRibbonPageGroup2 As DevExpress.DashboardWin.Bars.ImageSizeModeRibbonPageGroup
    Friend WithEvents ImageAlignmentRibbonPageGroup2 As DevExpress.DashboardWin.Bars.ImageAlignmentRibbonPageGroup
    Friend WithEvents GroupToolsRibbonPageCategory1 As DevExpress.DashboardWin.Bars.GroupToolsRibbonPageCategory
    Friend WithEvents DataRibbonPage17 As DevExpress.DashboardWin.Bars.DataRibbonPage
    Friend WithEvents MasterFilterRibbonPageGroup12 As DevExpress.DashboardWin.Bars.MasterFilterRibbonPageGroup
    Friend WithEvents DashboardItemDesignRibbonPage18 As DevExpress.DashboardWin.Bars.DashboardItemDesignRibbonPage
    Friend WithEvents CommonItemDesignRibbonPageGroup18 As DevExpress.DashboardWin.Bars.CommonItemDesignRibbonPageGroup
    Friend WithEvents TextBoxEditorRibbonPageCategory1 As DevExpress.DashboardWin.Bars.TextBoxEditorRibbonPageCategory
    Friend WithEvents FileRibbonPage1 As DevExpress.XtraRichEdit.UI.FileRibbonPage
    Friend WithEvents CommonRibbonPageGroup1 As DevExpress.XtraRichEdit.UI.CommonRibbonPageGroup
    Friend WithEvents HomeRibbonPage2 As DevExpress.XtraRichEdit.UI.HomeRibbonPage
    Friend WithEvents ClipboardRibbonPageGroup1 As DevExpress.XtraRichEdit.UI.ClipboardRibbonPageGroup
    Friend WithEvents FontRibbonPageGroup1 As DevExpress.XtraRichEdit.UI.FontRibbonPageGroup
    Friend WithEvents ParagraphRibbonPageGroup1 As DevExpress.XtraRichEdit.UI.ParagraphRibbonPageGroup
    Friend WithEvents StylesRibbonPageGroup1 As DevExpress.XtraRichEdit.UI.StylesRibbonPageGroup
    Friend WithEvents EditingRibbonPageGroup1 As DevExpress.XtraRichEdit.UI.EditingRibbonPageGroup
    Friend WithEvents InsertRibbonPage1 As DevExpress.XtraRichEdit.UI.InsertRibbonPage
    Friend WithEvents TablesRibbonPageGroup1 As DevExpress.XtraRichEdit.UI.TablesRibbonPageGroup
End Class
End Namespace
