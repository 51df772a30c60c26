Namespace eBOOK.Forms
Partial Class xEBD480010

    Friend WithEvents InteractivitySettingsRibbonPageGroup1 As DevExpress.DashboardWin.Bars.InteractivitySettingsRibbonPageGroup
    Friend WithEvents DashboardItemDesignRibbonPage1 As DevExpress.DashboardWin.Bars.DashboardItemDesignRibbonPage
    Friend WithEvents CommonItemDesignRibbonPageGroup1 As DevExpress.DashboardWin.Bars.CommonItemDesignRibbonPageGroup
    Friend WithEvents PivotInitialStateRibbonPageGroup1 As DevExpress.DashboardWin.Bars.PivotInitialStateRibbonPageGroup
    Friend WithEvents PivotLayoutRibbonPageGroup1 As DevExpress.DashboardWin.Bars.PivotLayoutRibbonPageGroup
    Friend WithEvents GridToolsRibbonPageCategory1 As DevExpress.DashboardWin.Bars.GridToolsRibbonPageCategory
    Friend WithEvents DataRibbonPage2 As DevExpress.DashboardWin.Bars.DataRibbonPage
    Friend WithEvents FilteringRibbonPageGroup2 As DevExpress.DashboardWin.Bars.FilteringRibbonPageGroup
    Friend WithEvents MasterFilterRibbonPageGroup1 As DevExpress.DashboardWin.Bars.MasterFilterRibbonPageGroup
    Friend WithEvents InteractivitySettingsRibbonPageGroup2 As DevExpress.DashboardWin.Bars.InteractivitySettingsRibbonPageGroup
    Friend WithEvents DashboardItemDesignRibbonPage2 As DevExpress.DashboardWin.Bars.DashboardItemDesignRibbonPage
    Friend WithEvents CommonItemDesignRibbonPageGroup2 As DevExpress.DashboardWin.Bars.CommonItemDesignRibbonPageGroup
    Friend WithEvents GridStyleRibbonPageGroup1 As DevExpress.DashboardWin.Bars.GridStyleRibbonPageGroup
    Friend WithEvents GridLayoutRibbonPageGroup1 As DevExpress.DashboardWin.Bars.GridLayoutRibbonPageGroup
    Friend WithEvents GridColumnWidthModeRibbonPageGroup1 As DevExpress.DashboardWin.Bars.GridColumnWidthModeRibbonPageGroup
    Friend WithEvents ChartToolsRibbonPageCategory1 As DevExpress.DashboardWin.Bars.ChartToolsRibbonPageCategory
    Friend WithEvents DataRibbonPage3 As DevExpress.DashboardWin.Bars.DataRibbonPage
    Friend WithEvents FilteringRibbonPageGroup3 As DevExpress.DashboardWin.Bars.FilteringRibbonPageGroup
    Friend WithEvents MasterFilterRibbonPageGroup2 As DevExpress.DashboardWin.Bars.MasterFilterRibbonPageGroup
    Friend WithEvents InteractivitySettingsRibbonPageGroup3 As DevExpress.DashboardWin.Bars.InteractivitySettingsRibbonPageGroup
    Friend WithEvents TargetDimensionsRibbonPageGroup1 As DevExpress.DashboardWin.Bars.TargetDimensionsRibbonPageGroup
    Friend WithEvents DashboardItemDesignRibbonPage3 As DevExpress.DashboardWin.Bars.DashboardItemDesignRibbonPage
    Friend WithEvents CommonItemDesignRibbonPageGroup3 As DevExpress.DashboardWin.Bars.CommonItemDesignRibbonPageGroup
    Friend WithEvents ChartLayoutPageGroup1 As DevExpress.DashboardWin.Bars.ChartLayoutPageGroup
    Friend WithEvents ChartLegendPositionPageGroup1 As DevExpress.DashboardWin.Bars.ChartLegendPositionPageGroup
    Friend WithEvents ChartStylePageGroup1 As DevExpress.DashboardWin.Bars.ChartStylePageGroup
    Friend WithEvents ColoringOptionsRibbonPageGroup1 As DevExpress.DashboardWin.Bars.ColoringOptionsRibbonPageGroup
    Friend WithEvents ScatterChartToolsRibbonPageCategory1 As DevExpress.DashboardWin.Bars.ScatterChartToolsRibbonPageCategory
    Friend WithEvents DataRibbonPage4 As DevExpress.DashboardWin.Bars.DataRibbonPage
    Friend WithEvents FilteringRibbonPageGroup4 As DevExpress.DashboardWin.Bars.FilteringRibbonPageGroup
    Friend WithEvents MasterFilterRibbonPageGroup3 As DevExpress.DashboardWin.Bars.MasterFilterRibbonPageGroup
    Friend WithEvents InteractivitySettingsRibbonPageGroup4 As DevExpress.DashboardWin.Bars.InteractivitySettingsRibbonPageGroup
    Friend WithEvents DashboardItemDesignRibbonPage4 As DevExpress.DashboardWin.Bars.DashboardItemDesignRibbonPage
    Friend WithEvents CommonItemDesignRibbonPageGroup4 As DevExpress.DashboardWin.Bars.CommonItemDesignRibbonPageGroup
    Friend WithEvents ScatterChartLayoutPageGroup1 As DevExpress.DashboardWin.Bars.ScatterChartLayoutPageGroup
    Friend WithEvents ScatterChartPointLabelPageGroup1 As DevExpress.DashboardWin.Bars.ScatterChartPointLabelPageGroup
    Friend WithEvents ScatterChartLegendPositionPageGroup1 As DevExpress.DashboardWin.Bars.ScatterChartLegendPositionPageGroup
    Friend WithEvents ColoringOptionsRibbonPageGroup2 As DevExpress.DashboardWin.Bars.ColoringOptionsRibbonPageGroup
    Friend WithEvents PiesToolsRibbonPageCategory1 As DevExpress.DashboardWin.Bars.PiesToolsRibbonPageCategory
    Friend WithEvents DataRibbonPage5 As DevExpress.DashboardWin.Bars.DataRibbonPage
    Friend WithEvents FilteringRibbonPageGroup5 As DevExpress.DashboardWin.Bars.FilteringRibbonPageGroup
    Friend WithEvents MasterFilterRibbonPageGroup4 As DevExpress.DashboardWin.Bars.MasterFilterRibbonPageGroup
    Friend WithEvents InteractivitySettingsRibbonPageGroup5 As DevExpress.DashboardWin.Bars.InteractivitySettingsRibbonPageGroup
    Friend WithEvents TargetDimensionsRibbonPageGroup2 As DevExpress.DashboardWin.Bars.TargetDimensionsRibbonPageGroup
    Friend WithEvents DashboardItemDesignRibbonPage5 As DevExpress.DashboardWin.Bars.DashboardItemDesignRibbonPage
    Friend WithEvents CommonItemDesignRibbonPageGroup5 As DevExpress.DashboardWin.Bars.CommonItemDesignRibbonPageGroup
    Friend WithEvents ContentArrangementRibbonPageGroup1 As DevExpress.DashboardWin.Bars.ContentArrangementRibbonPageGroup
    Friend WithEvents PieLabelsRibbonPageGroup1 As DevExpress.DashboardWin.Bars.PieLabelsRibbonPageGroup
    Friend WithEvents PieStyleRibbonPageGroup1 As DevExpress.DashboardWin.Bars.PieStyleRibbonPageGroup
    Friend WithEvents ColoringOptionsRibbonPageGroup3 As DevExpress.DashboardWin.Bars.ColoringOptionsRibbonPageGroup
    Friend WithEvents GaugesToolsRibbonPageCategory1 As DevExpress.DashboardWin.Bars.GaugesToolsRibbonPageCategory
    Friend WithEvents DataRibbonPage6 As DevExpress.DashboardWin.Bars.DataRibbonPage
    Friend WithEvents FilteringRibbonPageGroup6 As DevExpress.DashboardWin.Bars.FilteringRibbonPageGroup
    Friend WithEvents MasterFilterRibbonPageGroup5 As DevExpress.DashboardWin.Bars.MasterFilterRibbonPageGroup
    Friend WithEvents InteractivitySettingsRibbonPageGroup6 As DevExpress.DashboardWin.Bars.InteractivitySettingsRibbonPageGroup
    Friend WithEvents DashboardItemDesignRibbonPage6 As DevExpress.DashboardWin.Bars.DashboardItemDesignRibbonPage
    Friend WithEvents CommonItemDesignRibbonPageGroup6 As DevExpress.DashboardWin.Bars.CommonItemDesignRibbonPageGroup
    Friend WithEvents ContentArrangementRibbonPageGroup2 As DevExpress.DashboardWin.Bars.ContentArrangementRibbonPageGroup
    Friend WithEvents GaugeStyleRibbonPageGroup1 As DevExpress.DashboardWin.Bars.GaugeStyleRibbonPageGroup
    Friend WithEvents GaugesLabelsRibbonPageGroup1 As DevExpress.DashboardWin.Bars.GaugesLabelsRibbonPageGroup
    Friend WithEvents CardsToolsRibbonPageCategory1 As DevExpress.DashboardWin.Bars.CardsToolsRibbonPageCategory
    Friend WithEvents DataRibbonPage7 As DevExpress.DashboardWin.Bars.DataRibbonPage

End Class
End Namespace
