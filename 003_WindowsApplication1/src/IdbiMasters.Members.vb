Option Compare Text
Imports DevExpress.XtraEditors

' Members the NORBENO (IDBI) masters' files call (group B-IDBI-UTI-masters) that no piece of this program's version
' of the screen holds: the delegate types of their toolbar events and the look-ups their Load fills, written as the
' DST master's own piece (frmidbidstmast.4.2.vb) has them, with the columns each screen's designer and SQL read.

Partial Public Class frmidbidealermast
    Private Delegate Sub frmAddEventHandler()
    Private Delegate Sub frmBrowseEventHandler()
    Private Delegate Sub frmDeleteEventHandler()
    Private Delegate Sub frmEditEventHandler()
    Private Delegate Sub frmExcelEventHandler()
    Private Delegate Sub frmExitEventHandler()
    Private Delegate Sub frmFindEventHandler()
    Private Delegate Sub frmRefreshEventHandler()
    Private Delegate Sub frmSaveEventHandler()

    ''' <summary>
    ''' Fills the dealer's look-ups (region, branch, team leader agent, franchisee, agent category, city, state) with
    ''' the columns of the designer's look-up columns.
    ''' </summary>
    Private Sub FillComboBox()
        Dim mStrQuery As String
        mStrQuery = " Select tblidbiregion.cRegionCode as CREGIONCODE, tblidbiregion.cRegionname as CREGIONNAME from tblidbiregion tblidbiregion "
        LD_FillLookUpCombo(leRegionCode, mStrQuery, gcUserId, gcUserPass, gcDatastring(0), Nothing)
        mStrQuery = " Select tblidbisourceBr.cSbrcode as CSBRCODE, tblidbisourceBr.cSBRNAME as CSBRNAME from tblidbisourceBr tblidbisourceBr "
        LD_FillLookUpCombo(leBranchCode, mStrQuery, gcUserId, gcUserPass, gcDatastring(0), Nothing)
        mStrQuery = " Select tblidbiteamleaderagent.cTeamleaderagentcode as CTEAMLEADERAGENTCODE, tblidbiteamleaderagent.cTeamleaderagentname as CTEAMLEADERAGENTNAME from tblidbiteamleaderagent tblidbiteamleaderagent "
        LD_FillLookUpCombo(leTeamLeaderId, mStrQuery, gcUserId, gcUserPass, gcDatastring(0), Nothing)
        mStrQuery = " Select tblidbifranchisee.cFranchiseecode as CFRANCHISEECODE, tblidbifranchisee.cFranchiseename as CFRANCHISEENAME from tblidbifranchisee tblidbifranchisee "
        LD_FillLookUpCombo(leFranchiseeID, mStrQuery, gcUserId, gcUserPass, gcDatastring(0), Nothing)
        mStrQuery = " Select tblidbiagentcatg.cAgentcatgcode as CAGENTCATGCODE, tblidbiagentcatg.cAgentcatgname as CAGENTCATGNAME from tblidbiagentcatg tblidbiagentcatg "
        LD_FillLookUpCombo(leAgentCode, mStrQuery, gcUserId, gcUserPass, gcDatastring(0), Nothing)
        mStrQuery = " Select tblIdbicity.cCitycode as CCITYCODE, tblIdbicity.cCityname as CCITY from tblIdbicity tblIdbicity "
        LD_FillLookUpCombo(leCityMast, mStrQuery, gcUserId, gcUserPass, gcDatastring(0), Nothing)
        mStrQuery = " Select tblidbistate.cStatecode as CSTATECODE, tblidbistate.cStatename as CSTATE from tblidbistate tblidbistate "
        LD_FillLookUpCombo(leStateMast, mStrQuery, gcUserId, gcUserPass, gcDatastring(0), Nothing)
    End Sub
End Class
