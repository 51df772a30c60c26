Namespace eBOOK.Forms
Partial Class xEBD480010
    Inherits eBookGeneralRibbonForm

    Friend WithEvents FilteringRibbonPageGroup7 As DevExpress.DashboardWin.Bars.FilteringRibbonPageGroup
    Friend WithEvents MasterFilterRibbonPageGroup6 As DevExpress.DashboardWin.Bars.MasterFilterRibbonPageGroup
    Friend WithEvents InteractivitySettingsRibbonPageGroup7 As DevExpress.DashboardWin.Bars.InteractivitySettingsRibbonPageGroup
    Friend WithEvents DashboardItemDesignRibbonPage7 As DevExpress.DashboardWin.Bars.DashboardItemDesignRibbonPage
    Friend WithEvents CommonItemDesignRibbonPageGroup7 As DevExpress.DashboardWin.Bars.CommonItemDesignRibbonPageGroup
    Friend WithEvents ContentArrangementRibbonPageGroup3 As DevExpress.DashboardWin.Bars.ContentArrangementRibbonPageGroup
    Friend WithEvents RangeFilterToolsRibbonPageCategory1 As DevExpress.DashboardWin.Bars.RangeFilterToolsRibbonPageCategory
    Friend WithEvents DataRibbonPage8 As DevExpress.DashboardWin.Bars.DataRibbonPage
    Friend WithEvents FilteringRibbonPageGroup8 As DevExpress.DashboardWin.Bars.FilteringRibbonPageGroup
    Friend WithEvents InteractivitySettingsRibbonPageGroup8 As DevExpress.DashboardWin.Bars.InteractivitySettingsRibbonPageGroup
    Friend WithEvents DashboardItemDesignRibbonPage8 As DevExpress.DashboardWin.Bars.DashboardItemDesignRibbonPage
    Friend WithEvents CommonItemDesignRibbonPageGroup8 As DevExpress.DashboardWin.Bars.CommonItemDesignRibbonPageGroup
    Friend WithEvents RangeFilterSeriesTypeRibbonPageGroup1 As DevExpress.DashboardWin.Bars.RangeFilterSeriesTypeRibbonPageGroup
    Friend WithEvents RangeFilterInteractivityRibbonPageGroup1 As DevExpress.DashboardWin.Bars.RangeFilterInteractivityRibbonPageGroup
    Friend WithEvents ColoringOptionsRibbonPageGroup4 As DevExpress.DashboardWin.Bars.ColoringOptionsRibbonPageGroup
    Friend WithEvents ChoroplethMapToolsRibbonPageCategory1 As DevExpress.DashboardWin.Bars.ChoroplethMapToolsRibbonPageCategory
    Friend WithEvents DataRibbonPage9 As DevExpress.DashboardWin.Bars.DataRibbonPage
    Friend WithEvents FilteringRibbonPageGroup9 As DevExpress.DashboardWin.Bars.FilteringRibbonPageGroup
    Friend WithEvents MasterFilterRibbonPageGroup7 As DevExpress.DashboardWin.Bars.MasterFilterRibbonPageGroup
    Friend WithEvents InteractivitySettingsRibbonPageGroup9 As DevExpress.DashboardWin.Bars.InteractivitySettingsRibbonPageGroup
    Friend WithEvents DashboardItemDesignRibbonPage9 As DevExpress.DashboardWin.Bars.DashboardItemDesignRibbonPage
    Friend WithEvents CommonItemDesignRibbonPageGroup9 As DevExpress.DashboardWin.Bars.CommonItemDesignRibbonPageGroup
    Friend WithEvents MapShapefileRibbonPageGroup1 As DevExpress.DashboardWin.Bars.MapShapefileRibbonPageGroup
    Friend WithEvents MapNavigationPageGroup1 As DevExpress.DashboardWin.Bars.MapNavigationPageGroup
    Friend WithEvents MapShapeLabelsAttributePageGroup1 As DevExpress.DashboardWin.Bars.MapShapeLabelsAttributePageGroup
    Friend WithEvents MapLegendPositionPageGroup1 As DevExpress.DashboardWin.Bars.MapLegendPositionPageGroup
    Friend WithEvents GeoPointMapToolsRibbonPageCategory1 As DevExpress.DashboardWin.Bars.GeoPointMapToolsRibbonPageCategory
    Friend WithEvents DataRibbonPage10 As DevExpress.DashboardWin.Bars.DataRibbonPage
    Friend WithEvents FilteringRibbonPageGroup10 As DevExpress.DashboardWin.Bars.FilteringRibbonPageGroup
    Friend WithEvents MasterFilterRibbonPageGroup8 As DevExpress.DashboardWin.Bars.MasterFilterRibbonPageGroup
    Friend WithEvents InteractivitySettingsRibbonPageGroup10 As DevExpress.DashboardWin.Bars.InteractivitySettingsRibbonPageGroup
    Friend WithEvents GeoPointMapClusterizationRibbonPageGroup1 As DevExpress.DashboardWin.Bars.GeoPointMapClusterizationRibbonPageGroup
    Friend WithEvents DashboardItemDesignRibbonPage10 As DevExpress.DashboardWin.Bars.DashboardItemDesignRibbonPage
    Friend WithEvents CommonItemDesignRibbonPageGroup10 As DevExpress.DashboardWin.Bars.CommonItemDesignRibbonPageGroup
    Friend WithEvents MapShapefileRibbonPageGroup2 As DevExpress.DashboardWin.Bars.MapShapefileRibbonPageGroup
    Friend WithEvents MapNavigationPageGroup2 As DevExpress.DashboardWin.Bars.MapNavigationPageGroup
    Friend WithEvents MapShapeLabelsAttributePageGroup2 As DevExpress.DashboardWin.Bars.MapShapeLabelsAttributePageGroup
    Friend WithEvents BubbleMapToolsRibbonPageCategory1 As DevExpress.DashboardWin.Bars.BubbleMapToolsRibbonPageCategory
    Friend WithEvents DataRibbonPage11 As DevExpress.DashboardWin.Bars.DataRibbonPage
    Friend WithEvents FilteringRibbonPageGroup11 As DevExpress.DashboardWin.Bars.FilteringRibbonPageGroup
    Friend WithEvents MasterFilterRibbonPageGroup9 As DevExpress.DashboardWin.Bars.MasterFilterRibbonPageGroup
    Friend WithEvents InteractivitySettingsRibbonPageGroup11 As DevExpress.DashboardWin.Bars.InteractivitySettingsRibbonPageGroup
    Friend WithEvents GeoPointMapClusterizationRibbonPageGroup2 As DevExpress.DashboardWin.Bars.GeoPointMapClusterizationRibbonPageGroup
    Friend WithEvents DashboardItemDesignRibbonPage11 As DevExpress.DashboardWin.Bars.DashboardItemDesignRibbonPage
    Friend WithEvents CommonItemDesignRibbonPageGroup11 As DevExpress.DashboardWin.Bars.CommonItemDesignRibbonPageGroup
    Friend WithEvents MapShapefileRibbonPageGroup3 As DevExpress.DashboardWin.Bars.MapShapefileRibbonPageGroup
    Friend WithEvents MapNavigationPageGroup3 As DevExpress.DashboardWin.Bars.MapNavigationPageGroup
    Friend WithEvents MapShapeLabelsAttributePageGroup3 As DevExpress.DashboardWin.Bars.MapShapeLabelsAttributePageGroup
    Friend WithEvents MapLegendPositionPageGroup2 As DevExpress.DashboardWin.Bars.MapLegendPositionPageGroup
    Friend WithEvents WeightedLegendPageGroup1 As DevExpress.DashboardWin.Bars.WeightedLegendPageGroup
    Friend WithEvents PieMapToolsRibbonPageCategory1 As DevExpress.DashboardWin.Bars.PieMapToolsRibbonPageCategory
    Friend WithEvents DataRibbonPage12 As DevExpress.DashboardWin.Bars.DataRibbonPage
    Friend WithEvents FilteringRibbonPageGroup12 As DevExpress.DashboardWin.Bars.FilteringRibbonPageGroup
    Friend WithEvents MasterFilterRibbonPageGroup10 As DevExpress.DashboardWin.Bars.MasterFilterRibbonPageGroup
    Friend WithEvents InteractivitySettingsRibbonPageGroup12 As DevExpress.DashboardWin.Bars.InteractivitySettingsRibbonPageGroup
    Friend WithEvents GeoPointMapClusterizationRibbonPageGroup3 As DevExpress.DashboardWin.Bars.GeoPointMapClusterizationRibbonPageGroup
    Friend WithEvents DashboardItemDesignRibbonPage12 As DevExpress.DashboardWin.Bars.DashboardItemDesignRibbonPage
    Friend WithEvents CommonItemDesignRibbonPageGroup12 As DevExpress.DashboardWin.Bars.CommonItemDesignRibbonPageGroup
    Friend WithEvents MapShapefileRibbonPageGroup4 As DevExpress.DashboardWin.Bars.MapShapefileRibbonPageGroup
    Friend WithEvents MapNavigationPageGroup4 As DevExpress.DashboardWin.Bars.MapNavigationPageGroup
    Friend WithEvents MapShapeLabelsAttributePageGroup4 As DevExpress.DashboardWin.Bars.MapShapeLabelsAttributePageGroup
End Class
End Namespace
