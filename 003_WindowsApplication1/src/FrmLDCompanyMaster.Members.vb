Option Compare Text

Imports DevExpress.XtraEditors

' The members the L&D scrip company master's pieces call and no file holds (the other program's form framework, its
' constants and its messages), written from their callers with only what is called, each handing on to this program's
' helper for the same work. The company queries are TORVEDOR's getCompanyMaster (the hidden string table), so the
' screen lists and shows no company; the names of the record's columns (rq...) and of the list's (_NM, _CL, ...) were
' in the other program's files and are given here as the columns' own names.
Partial Public Class FrmLDCompanyMaster
    ' The record's columns, as DisplayRecord reads them.
    Private Const rqccmfirmno As String = "CCMFIRMNO", rqWarrantScrip As String = "WARRANTSCRIP", rqValuationFactor As String = "VALUATIONFACTOR"
    Private Const rqValInactive As String = "VALINACTIVE", rqT1Script As String = "T1SCRIPT", rqSeedolCode As String = "SEEDOLCODE"
    Private Const rqSecurityType As String = "SECURITYTYPE", rqSearchCode As String = "SEARCHCODE", rqScripValuationFactor As String = "SCRIPVALUATIONFACTOR"
    Private Const rqScripShortName As String = "SCRIPSHORTNAME", rqScripSectorType As String = "SCRIPSECTORTYPE", rqRightScrip As String = "RIGHTSCRIP"
    Private Const rqRightRatio2 As String = "RIGHTRATIO2", rqRightRatio1 As String = "RIGHTRATIO1", rqReutersCode As String = "REUTERSCODE"
    Private Const rqRecordDate As String = "RECORDDATE", rqRate As String = "RATE", rqPremium As String = "PREMIUM"
    Private Const rqPhysical As String = "PHYSICAL", rqNBFCRatio As String = "NBFCRATIO", rqMaxPositionLimit As String = "MAXPOSITIONLIMIT"
    Private Const rqMarketLot As String = "MARKETLOT", rqMTFValuationFactor As String = "MTFVALUATIONFACTOR", rqLiquidETFScrip As String = "LIQUIDETFSCRIP"
    Private Const rqIssueSize As String = "ISSUESIZE", rqIsNiftyEligibleScrip As String = "ISNIFTYELIGIBLESCRIP", rqIsNBFCEligible As String = "ISNBFCELIGIBLE"
    Private Const rqIsEquityOriented As String = "ISEQUITYORIENTED", rqHairCut As String = "HAIRCUT", rqGovtTbills As String = "GOVTTBILLS"
    Private Const rqGILTScrip As String = "GILTSCRIP", rqFirmNumber As String = "FIRMNUMBER", rqFirmCode As String = "FIRMCODE"
    Private Const rqFaceValue As String = "FACEVALUE", rqExcludeStamp As String = "EXCLUDESTAMP", rqExcludeSTT As String = "EXCLUDESTT"
    Private Const rqExchangeScrip As String = "EXCHANGESCRIP", rqETFScrip As String = "ETFSCRIP", rqDpInactive As String = "DPINACTIVE"
    Private Const rqDividend As String = "DIVIDEND", rqCutOffDate As String = "CUTOFFDATE", rqCusipCode As String = "CUSIPCODE"
    Private Const rqCompulsaryDemat As String = "COMPULSARYDEMAT", rqCompanyName As String = "COMPANYNAME", rqClearingCode As String = "CLEARINGCODE"
    Private Const rqCashbloombergcode As String = "CASHBLOOMBERGCODE", rqBookClosure As String = "BOOKCLOSURE", rqBonusRatio2 As String = "BONUSRATIO2"
    Private Const rqBonusRatio1 As String = "BONUSRATIO1", rqBondStamp As String = "BONDSTAMP", rqBloombergCode As String = "BLOOMBERGCODE"
    Private Const rqAnalyStId As String = "ANALYSTID"
    ' The list's columns (name, code, designation), the segment grid's (segment, market type, ..., target margin) and
    ' the security type look-up's.
    Private Const _NM As String = "NAME", _CL As String = "CODE", _DSGN As String = "DESIGNATION"
    Private Const _SMT As String = "SEGMENT", _MNPTSM As String = "MARKETTYPE", _SLSTPS As String = "SYMBOL"
    Private Const _SLSTPS1 As String = "SERIES", _RTTNRT As String = "RIGHTRATIO", _BNSRTT As String = "BONUSRATIO"
    Private Const _TGTMRGN As String = "TARGETMARGIN", _TYP As String = "TYPE", _OPANJNG As String = "Type"
    ' The browse and find captions and columns, the toolbar state after a save, the export's name, the form's role.
    Private Const _BROWSETITLE As String = "Name", _BROWSECODE As String = "Code"
    Private Const _CMPMSTBROWSECAP_ As String = "Browse : ", _CMPMSTFINDCAP As String = "Find : ", _FNDQRY As String = ""
    Private Const _SVDATA As String = "Save", _ExcelCompany As String = "Company", _ExcelFormat As String = "ddMMyyyyHHmmss"
    Private Const _LDFormID As String = "", _CompanyMasterStr As String = "", _CompanyMasterFormCaption As String = ""
    ' The other program's form modes (corporate action, back date), which this program never sets.
    Private Const cFrmMeAction As String = "CA", cFrmMeBACKDT As String = "BD"
    Private Const CHK_OPR_SAVE As String = ","
    Private Enum DisplayWise
        cdFull = 1
        cdPartial = 2
    End Enum
    Private Enum DisplayMode
        CurMode = 0
        DLMode = 2
    End Enum
    Private FirmCodeFromSegment As String = String.Empty
    ' The session and user the builders take: the one session the TORVEDOR builders read through.
    Private ReadOnly Property OraConnection As TORVEDOR.clsconnection
        Get
            Return LdSession
        End Get
    End Property
    Private ReadOnly Property User As TORVEDOR.clsconnection
        Get
            Return LdSession
        End Get
    End Property

    ' Both constructors set the screen up under this name: the builder the pieces read through (dbCompany) is the one
    ' the form makes (LdMasterclass), then the set-up of ValidateAndAssignBase_old.
    Private Sub SetFormOperation()
        dbCompany = LdMasterclass
        ValidateAndAssignBase_old()
    End Sub

    Private Function getCompanyMaster(ByVal poUser As TORVEDOR.clsconnection, ByVal pnSelection As Integer, ByVal pcCode As Object, ByVal pcFirm As String, ByVal poConnection As TORVEDOR.clsconnection) As String
        Return LdMasterclass.getCompanyMaster(poUser, pnSelection, CStr(pcCode), pcFirm)
    End Function

    Private Function ExecuteDataTable(ByVal pcSql As String, ByVal poConnection As TORVEDOR.clsconnection) As DataTable
        Return GetDataTable(pcSql)
    End Function

    Private Function ShowAllCharachters(Of T)(ByVal poValue As Object) As T
        Return LDcommonFunctions.NullToEmpty(Of T)(poValue)
    End Function

    Private Function CheckEmptyValueNoFocus(ByVal poControl As Control, ByVal pcMessage As String) As Boolean
        If poControl.Text.Trim <> String.Empty Then Return True
        moCcmTooltip.ShowToolTip(poControl, pcMessage, SystemIcons.Exclamation.ToBitmap, DevExpress.Utils.ToolTipLocation.LeftCenter, True)
        Return False
    End Function

    Private Function XtraApplicationMessageShow(ByVal pcText As String, ByVal pcCaption As String, ByVal pButtons As MessageBoxButtons, ByVal pIcon As MessageBoxIcon, ByVal pOwner As IWin32Window) As DialogResult
        Return XtraMessageBox.Show(pOwner, pcText, pcCaption, pButtons, pIcon)
    End Function

    ' The firm grid and the firm names of the selection, as the other screens of this base fill them.
    Private Sub SetFirmName(ByVal pcFirmNo As String)
        FillAndSetFirmDetails(pcFirmNo)
    End Sub
    Private Sub FillFirmGrid(ByVal poTable As DataTable, ByVal pcFirmNos As String)
        FillFirmDetails(chkCboEditFirmNo, poTable)
    End Sub
    Private Sub InitGrid(ByVal poView As DevExpress.XtraGrid.Views.Grid.GridView)
        SetGridFeatures_Base(poView)
    End Sub
    Private Sub InitHelp(Of TText, THelp)(ByVal poForm As Object)
        Dim loFocus As New ApplyNextFocus(Me)
        loFocus.ApplyNextFocusHelppro(Of TText, THelp)(poForm)
    End Sub
    Private Sub ForeColorChangeFirmDetails()
        grVwFirmDetails.RefreshData()
    End Sub
    ' The segment grid starts with no rows; its rows and the analysts come from the company queries (hidden).
    Private Sub InitializeBlankBillGrid()
        grConSegmentDetail.DataSource = Nothing
    End Sub
    Private Sub LoadAnalystNames(ByVal pcSearch As String)
        leAnalyst.Properties.DataSource = GetDataTable(getCompanyMaster(User, 4, String.Empty, GetSelectedFirmNos(), OraConnection))
    End Sub
    Private Function LoadData() As Boolean
        Return leAnalyst.Properties.DataSource IsNot Nothing
    End Function
    Private Sub fillExchangeandSegment(ByVal pcFirmCode As String, ByVal pcFirmNo As String)
        grConSegmentDetail.DataSource = GetDataTable(getCompanyMaster(User, 6, pcFirmCode, pcFirmNo, OraConnection))
    End Sub
    Private Sub CalculateRightBonusRatio(ByVal sender As Object)
        Dim loOther As TextEdit = If(sender Is ntxtRightRatio1, ntxtRightRatio2, ntxtBonusRatio2)
        loOther.Enabled = CType(sender, TextEdit).Text.Trim <> String.Empty
        If Not loOther.Enabled Then loOther.Text = String.Empty
    End Sub
    Private Sub addRows(ByVal poRatio As TextEdit)
        CalculateRightBonusRatio(poRatio)
    End Sub
    ' After Escape clears the form (FormCleared) the segment grid is emptied and locked again.
    Private Overloads Sub ClearForm()
        grConSegmentDetail.DataSource = Nothing
        grVwSegmentDetail.OptionsBehavior.Editable = False
    End Sub
    Private Sub txtLDuserFlag()
        ctxtSearchCode.Enabled = True
    End Sub
    ' The save and delete go through the company master's own procedure, which the other program's data layer
    ' called and no file holds.
    Private Function ddtsave(ByRef pcMessage As String) As Boolean
        pcMessage = "Company Master can not be saved here: its queries are not available"
        Return False
    End Function
End Class

''' <summary>The other program's values of a check box kept as text.</summary>
Friend NotInheritable Class SetBoolVal
    Public Const BooleanYes As String = "Y"
End Class

Friend Module LDCompanyMasterGlobals
    ''' <summary>The other program's grid export (owner, open it, options, title, ...): the grid's rows into %TEMP%\<title>.xlsx.</summary>
    <System.Runtime.CompilerServices.Extension>
    Friend Sub ExportToXlsx(ByVal poView As DevExpress.XtraGrid.Views.Grid.GridView, ByVal poOwner As Form, ByVal pbOpen As Boolean, ByVal poOptions As Object,
                            ByVal pcTitle As String, ByVal pbLandscape As Boolean, ByVal pbAutoFit As Boolean, ByVal pbShowGroup As Boolean)
        poView.ExportToXlsx(IO.Path.Combine(IO.Path.GetTempPath(), pcTitle & ".xlsx"))
    End Sub
    ' The list's field and row separators and the texts the find and browse join their columns with.
    Friend Const FIELD_SEPERATER As String = "~", ROW_SEPERATOR As String = "|", NO_SPACE_STRING As String = " "
    Friend Const STR_COMMA As String = ",", STR_AND As String = " AND ", STR_ROWSEPERATOR As String = "~"
    Friend Const STR_LTSQUAREBR As String = "", STR_RTSQUAREBR As String = ""
    ' This program reads through the Oracle stand-in, never the other program's secured server.
    Friend Const SECURITY_NO As String = "N"
    Friend ReadOnly gServer As String = ""
    Friend ReadOnly gInstance1 As String = "", gSchema As String = ""
    Friend ReadOnly Property gvarptcnstr As String()
        Get
            Return gcDataString
        End Get
    End Property
    Friend Class FirmQry
        Public Const LDCOMPANY As String = "company@cmldlink"
    End Class
    Friend NotInheritable Class cls_ExpDairyManagement
        Public Shared Sub FunExceptionManagement(ByVal ex As Exception, ByVal poForm As Object)
            CatchOperations(ex, poForm)
        End Sub
    End Class
End Module
