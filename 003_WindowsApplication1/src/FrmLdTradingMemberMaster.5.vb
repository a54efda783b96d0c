' Loads trading member records into the form in four ways: a display mode that shows the first row
' of a preloaded table, a browse dialog, a search dialog, and a grid set up in view mode. Browse
' and search each build a query through ObjLdTradD, show a shared picker form, split its return
' string and pass one piece to FillTradingMemberDetails and LdfillExchNew. Option Compare Text
' makes string comparisons here, such as the toolbar Tag check, case-insensitive. FillDisplay
' relies on dtDispTradMember, objtoolbar and objcommon being set before it runs.
Option Compare Text
Imports CCMService
Imports TORVEDOR.clsLdmasterdetails
Imports TORVEDOR.clsLdtrade
Imports System.Drawing.Drawing2D
Imports CCMService.Common
Imports CCMService.Authentication
Partial Public Class FrmLdTradingMemberMaster
    Inherits DevExpress.XtraEditors.XtraForm

    Dim ObjLdTradD As TORVEDOR.clsLdmasterdetails
    Dim objtoolbar As LDToolBar
    Dim dtDispTradMember As DataTable
    Dim objcommon As LDcommonFunctions
    Dim pcSrvCurrentOperName As String

    Private Sub FillDisplay()
        Try
            ' The current operation is checked before it is overwritten on the next line, so the
            ' grid is made read-only only when the form was in the current-operation mode on
            ' entry.
            If pcSrvCurrentOperName = MainModule.pcSrvCurrentOperCONST Then Me.grVwFirm.OptionsBehavior.Editable = False
            pcSrvCurrentOperName = pcSrvCurrentOperAddCONst
            objtoolbar.LD_EnableDisableToolBar(LDBarManager, True)
            objcommon.LD_EnableChange(Me, False)
            ' Items tagged MODIFY are explicitly enabled after the general toolbar and control
            ' changes, so that modify stays available while the fields are locked.
            For Each tBarItem In LDBarManager.Items
                If tBarItem.Tag = "MODIFY" Then
                    tBarItem.Enabled = True
                End If
            Next
            ' An empty table leaves the form unchanged; otherwise the first row's AM_trddesc
            ' drives both fills, with Nothing as the second exchange argument.
            If dtDispTradMember.Rows.Count > 0 Then
                FillTradingMemberDetails(dtDispTradMember.Rows(0)("AM_trddesc").ToString)
                LdfillExchNew(dtDispTradMember.Rows(0)("AM_trddesc").ToString, Nothing)
            End If
            dnFillDisplay.Enabled = True
        Catch ex As Exception
            NotifyError(ex, Me)
        End Try
    End Sub
    Private Sub FillBrowse()
        Try
            Dim pclBrowQuery As String = ""
            Dim dtPopALLData As New DataTable
            Dim pclBrFormobject As New FrmCommonBrowse
            Dim pclAMtitle As String = ""
            pclBrowQuery = ObjLdTradD.getLDTradingMemberMAster(clntcd, 4, "", "", "", pclSrvCryptoCONST)
            dtPopALLData = CommonFunctions.LD_NCCMExecuteDataset(pclBrowQuery, pclSrvProCONST, noncts, pclSrvCictCONST(0), pclAMtitle, pclSrvCryptoCONST)
            Dim pcStrArr() As String
            With pclBrFormobject
                .pcBrowFormCap = "Trading Member Browse"
                .pcBrowQuery = pclBrowQuery
                .mbmultivalue = True
                .Location = New System.Drawing.Point(100, 200)
                Dim dlgResult As DialogResult = .ShowDialog(Me)
                ' A browse closed without a selection returns Nothing, so nothing is filled.
                If .pcBrowRetString Is Nothing Then
                    Exit Sub
                End If
            End With
            ' The selection is split on RatetermCONst: element 1 is the member description and
            ' element 0 is the second argument to LdfillExchNew.
            pcStrArr = Split(pclBrFormobject.pcBrowRetString, RatetermCONst, -1, CompareMethod.Text)
            If pclBrFormobject.pcBrowRetString <> "" Then
                FillTradingMemberDetails(pcStrArr(1))
                LdfillExchNew(pcStrArr(1), pcStrArr(0))
            End If

        Catch ex As Exception
            NotifyError(ex, Me)
        End Try
    End Sub
    Private Sub FillSearch()
        Try
            Dim pclSrchQuery As String = ""
            Dim pcSrchfilter As String = ""
            Dim dtPopALLData As New DataTable
            Dim pclsrchFormobject As New frmCommonSearch
            pclSrchQuery = ObjLdTradD.getLDTradingMemberMAster(clntcd, 5, "", "", "", pclSrvCryptoCONST)
            dtPopALLData = CommonFunctions.LD_NCCMExecuteDataset(pclSrchQuery, pclSrvProCONST, noncts, pclSrvCictCONST(0), pcSrchfilter, pclSrvCryptoCONST)
            ' In encrypted mode the query is decrypted and only the text before the separator is
            ' kept, so the search form receives the query itself.
            If pclSrvCryptoCONST = pclSrvEncryptionCONTS Then
                pclSrchQuery = CCMService.Common.CommonCryptoEngine.DecryptSql(pclSrchQuery, ConnectionStringLitral)
                Dim dynamicPublicStrArrDecr() As String
                dynamicPublicStrArrDecr = Split(pclSrchQuery, pclDeccurlybracesepCONst, -1, CompareMethod.Text)

                pclSrchQuery = dynamicPublicStrArrDecr(0)
            End If
            Dim pcStrArr() As String
            With pclsrchFormobject
                .pcSearchFormCap = "Trad Membr Search"
                .SearchFiledsList = "Trading Member Name"
                .SearchSQL = pclSrchQuery
                Dim dlgResult As DialogResult = .ShowDialog()
            End With
            ' The search result is split on spaceBracCONst, using element 2 as the description and
            ' element 0 as the exchange argument.
            pcStrArr = Split(pclsrchFormobject.pcSearchRetString, spaceBracCONst, -1, CompareMethod.Text)
            If pclsrchFormobject.pcSearchRetString <> "" Then
                FillTradingMemberDetails(pcStrArr(2))
                LdfillExchNew(pcStrArr(2), pcStrArr(0))
            End If
        Catch ex As Exception
            NotifyError(ex, Me)
        End Try
    End Sub
    Private Sub FillGridDays()
        Try
            Try
                ' Errors are reported through NotifyError and not rethrown.
                CreateGridInViewMode(grVwTradingMember, Me, True, Nothing, Nothing, False, False, False)
            Catch ex As Exception
                NotifyError(ex, Me)
            End Try
        Finally

        End Try
    End Sub

End Class
