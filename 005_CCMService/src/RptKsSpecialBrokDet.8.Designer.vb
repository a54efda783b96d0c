Partial Class RptKsSpecialBrokDet
    Inherits DevExpress.XtraReports.UI.XtraReport

    Friend WithEvents ctxtFutCarryBrokperLotInfy As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents ctxtFutCarryDelAstBrokPLInfy As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents ctxtFutIntrBrokperLotInfy As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents ctxtFutExpiryBrokperLotInfy As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents ctxtFutIntraBrokperLotInfy As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents ctxtFutExpiryMinperShInfy As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel148 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents ctxtFutPercexpiryInfy As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents ctxtFutExpDelAstMinbrokPSInfy As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel144 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents ctxtFutJobOpPosIntInfy As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents ctxtFutDelAsCarryMinperShInfy As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents ctxtFutCarryDelAstMinbrokPSInfy As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents ctxtFutCarryMinbrokPSInfy As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents ctxtFutIntraMinbrokPSInfy As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents ctxtFutCarryMinperShInfy As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents ctxtFutIntraMinperShInfy As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents ctxtFutCarrybrokpercInfy As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents ctxtFutJobbrokpercInfy As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel129 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel128 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents ctxtFutIntrDelAstMinbrokPSInfy As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents ctxtFutJobBrokRtHydInfy As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel125 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents ctxtFutDelAsIntraMinperShInfy As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblfnofutscript2 As DevExpress.XtraReports.UI.XRLabel

    Friend WithEvents ctxtFutExpiryBrokperLot3 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents ctxtFutIntraBrokperLot3 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents ctxtFutCarryDelAstBrokPL3 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents ctxtFutIntrBrokperLot3 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents ctxtFutCarryBrokperLot3 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents ctxtFutCarryMinbrokPS3 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents ctxtFutIntraMinbrokPS3 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents ctxtFutCarryDelAstMinbrokPS3 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents ctxtFutIntrDelAstMinbrokPS3 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents ctxtFutExpDelAstMinbrokPS3 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents ctxtFutExpiryMinperSh3 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents ctxtFutDelAsIntraMinperSh3 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents ctxtFutDelAsCarryMinperSh3 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents ctxtFutIntraMinperSh3 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents ctxtFutCarryMinperSh3 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents ctxtFutCarrybrokperc3 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents ctxtFutJobbrokperc3 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents ctxtFutJobOpPosInt3 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents ctxtFutJobBrokRtHyd3 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents ctxtFutPercexpiry3 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel30 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel29 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel27 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel26 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel24 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblfnofutscript3 As DevExpress.XtraReports.UI.XRLabel

    Friend WithEvents ctxtFutExpiryBrokperLot4 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents ctxtFutIntraBrokperLot4 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents ctxtFutCarryDelAstBrokPL4 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents ctxtFutIntrBrokperLot4 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents ctxtFutCarryBrokperLot4 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents ctxtFutCarryMinbrokPS4 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents ctxtFutIntraMinbrokPS4 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents ctxtFutCarryDelAstMinbrokPS4 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents ctxtFutIntrDelAstMinbrokPS4 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents ctxtFutExpDelAstMinbrokPS4 As DevExpress.XtraReports.UI.XRLabel
End Class
