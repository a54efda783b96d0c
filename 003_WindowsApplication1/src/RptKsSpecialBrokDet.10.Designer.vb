Partial Public Class RptKsSpecialBrokDet
    Inherits DevExpress.XtraReports.UI.XtraReport

    Friend WithEvents ctxtOptJobBrokperlot3 As DevExpress.XtraReports.UI.XRLabel

    Friend WithEvents ctxtOptBadBrokperlotDealAst3 As DevExpress.XtraReports.UI.XRLabel

    Friend WithEvents ctxtOptJobBrokperlotDealAst3 As DevExpress.XtraReports.UI.XRLabel

    Friend WithEvents ctxtOptJobBrokperlotEx3 As DevExpress.XtraReports.UI.XRLabel

    Friend WithEvents lblscriptfnoOpt4 As DevExpress.XtraReports.UI.XRLabel

    Friend WithEvents XrLabel95 As DevExpress.XtraReports.UI.XRLabel

    Friend WithEvents XrLabel96 As DevExpress.XtraReports.UI.XRLabel

    Friend WithEvents XrLabel97 As DevExpress.XtraReports.UI.XRLabel

    Friend WithEvents XrLabel98 As DevExpress.XtraReports.UI.XRLabel

    Friend WithEvents XrLabel99 As DevExpress.XtraReports.UI.XRLabel

    Friend WithEvents ctxtOptCarrybrokperc4 As DevExpress.XtraReports.UI.XRLabel

    Friend WithEvents ctxtOptJobbrokperc4 As DevExpress.XtraReports.UI.XRLabel

    Friend WithEvents ctxtOptobOpPosInt4 As DevExpress.XtraReports.UI.XRLabel

    Friend WithEvents ctxtOptJobBrokRtHyd4 As DevExpress.XtraReports.UI.XRLabel

    Friend WithEvents ctxtOptPercexpiry4 As DevExpress.XtraReports.UI.XRLabel

    Friend WithEvents ctxtOptCarryMinBrokperSh4 As DevExpress.XtraReports.UI.XRLabel

    Friend WithEvents ctxtOptJobMinBrokperSh4 As DevExpress.XtraReports.UI.XRLabel

    Friend WithEvents ctxtOptCarryMinBrokperShDealAst4 As DevExpress.XtraReports.UI.XRLabel

    Friend WithEvents ctxtOptJobMinBrokperShDealAst4 As DevExpress.XtraReports.UI.XRLabel

    Friend WithEvents ctxtOptMinBrokperShExe4 As DevExpress.XtraReports.UI.XRLabel

    Friend WithEvents ctxtOptBadMinBrokperOrd4 As DevExpress.XtraReports.UI.XRLabel

    Friend WithEvents ctxtOptJobMinBrokperOrd4 As DevExpress.XtraReports.UI.XRLabel

    Friend WithEvents ctxtOptBadMinBrokperOrdDealAst4 As DevExpress.XtraReports.UI.XRLabel

    Friend WithEvents ctxtOptJobMinBrokperOrdDealAst4 As DevExpress.XtraReports.UI.XRLabel

    Friend WithEvents ctxtOptMinBrokperOrdExe4 As DevExpress.XtraReports.UI.XRLabel

    Friend WithEvents ctxtOptBadBrokperlot4 As DevExpress.XtraReports.UI.XRLabel

    Friend WithEvents ctxtOptJobBrokperlot4 As DevExpress.XtraReports.UI.XRLabel

    Friend WithEvents ctxtOptBadBrokperlotDealAst4 As DevExpress.XtraReports.UI.XRLabel

    Friend WithEvents ctxtOptJobBrokperlotDealAst4 As DevExpress.XtraReports.UI.XRLabel

    Friend WithEvents ctxtOptJobBrokperlotEx4 As DevExpress.XtraReports.UI.XRLabel

    Friend WithEvents lblscriptfnoOpt5 As DevExpress.XtraReports.UI.XRLabel

    Friend WithEvents XrLabel139 As DevExpress.XtraReports.UI.XRLabel

    Friend WithEvents XrLabel140 As DevExpress.XtraReports.UI.XRLabel

    Friend WithEvents XrLabel141 As DevExpress.XtraReports.UI.XRLabel

    Friend WithEvents XrLabel142 As DevExpress.XtraReports.UI.XRLabel

    Friend WithEvents XrLabel143 As DevExpress.XtraReports.UI.XRLabel

    Friend WithEvents ctxtOptCarrybrokperc5 As DevExpress.XtraReports.UI.XRLabel

    Friend WithEvents ctxtOptJobbrokperc5 As DevExpress.XtraReports.UI.XRLabel

    Friend WithEvents ctxtOptobOpPosInt5 As DevExpress.XtraReports.UI.XRLabel

    Friend WithEvents ctxtOptJobBrokRtHyd5 As DevExpress.XtraReports.UI.XRLabel

    Friend WithEvents ctxtOptPercexpiry5 As DevExpress.XtraReports.UI.XRLabel

    Friend WithEvents ctxtOptCarryMinBrokperSh5 As DevExpress.XtraReports.UI.XRLabel

    Friend WithEvents ctxtOptJobMinBrokperSh5 As DevExpress.XtraReports.UI.XRLabel

    Friend WithEvents ctxtOptCarryMinBrokperShDealAst5 As DevExpress.XtraReports.UI.XRLabel

    Friend WithEvents ctxtOptJobMinBrokperShDealAst5 As DevExpress.XtraReports.UI.XRLabel

    Friend WithEvents ctxtOptMinBrokperShExe5 As DevExpress.XtraReports.UI.XRLabel

    Friend WithEvents ctxtOptBadMinBrokperOrd5 As DevExpress.XtraReports.UI.XRLabel

    Friend WithEvents ctxtOptJobMinBrokperOrd5 As DevExpress.XtraReports.UI.XRLabel

    Friend WithEvents ctxtOptBadMinBrokperOrdDealAst5 As DevExpress.XtraReports.UI.XRLabel

    Friend WithEvents ctxtOptJobMinBrokperOrdDealAst5 As DevExpress.XtraReports.UI.XRLabel

    Friend WithEvents ctxtOptMinBrokperOrdExe5 As DevExpress.XtraReports.UI.XRLabel

    Friend WithEvents ctxtOptBadBrokperlot5 As DevExpress.XtraReports.UI.XRLabel

    Friend WithEvents ctxtOptJobBrokperlot5 As DevExpress.XtraReports.UI.XRLabel

    Friend WithEvents ctxtOptBadBrokperlotDealAst5 As DevExpress.XtraReports.UI.XRLabel

    Friend WithEvents ctxtOptJobBrokperlotDealAst5 As DevExpress.XtraReports.UI.XRLabel

    Friend WithEvents ctxtOptJobBrokperlotEx5 As DevExpress.XtraReports.UI.XRLabel

    Friend WithEvents ctxtOptBadMinBrokperOrdDealAst3 As DevExpress.XtraReports.UI.XRLabel

    Friend WithEvents subbandfnofu6 As DevExpress.XtraReports.UI.SubBand

    Friend WithEvents XrLabel12 As DevExpress.XtraReports.UI.XRLabel

    Friend WithEvents XrLabel23 As DevExpress.XtraReports.UI.XRLabel

    Friend WithEvents XrLabel31 As DevExpress.XtraReports.UI.XRLabel

    Friend WithEvents XrLabel41 As DevExpress.XtraReports.UI.XRLabel

    Friend WithEvents XrLabel48 As DevExpress.XtraReports.UI.XRLabel

End Class
