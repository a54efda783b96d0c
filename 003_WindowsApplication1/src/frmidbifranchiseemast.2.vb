' Implements the toolbar, New and Find behaviour of a franchisee master form. Toolbar clicks are
' turned into form events, and New and Find are handled here. New clears and enables the form for
' entry. Find builds a query from resource fragments and shows a browse dialog, then passes the
' chosen code to FillFranchiseeDetails, which runs a filtered version of the same query and copies
' the first returned row into the controls. Both queries are salted with cmnparm.g_RndmVal and
' encrypted only in the dev app layer. Option Compare Text makes every string comparison here,
' including Select Case, case-insensitive.
Option Compare Text
Imports System.Windows.Forms
Imports System.Security.Cryptography
Imports DevExpress.XtraGrid
Imports CCMService.Common
Imports DevExpress.XtraReports.UI
Imports System.Drawing.Printing
Imports System.Data.SqlClient
Imports System.Math
Imports DevExpress.XtraGrid.Views.Grid
Partial Public Class frmidbifranchiseemast
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Sets the toolbar button states when New puts the form into entry mode.
    ''' </summary>
    Private objToolBar As LDToolBar
    ''' <summary>
    ''' Clears the form's controls and toggles whether they can be edited.
    ''' </summary>
    Private objCommonFunctions As LDcommonFunctions
    ''' <summary>
    ''' Set to the save-mode resource value when New starts a new entry.
    ''' </summary>
    Private strFormMode As String
    ''' <summary>
    ''' Set to True just before RefreshClick is raised; nothing in this class resets it.
    ''' </summary>
    Dim blnRefreshClicked As Boolean

    ''' <summary>
    ''' Receives the franchisee name from the loaded row.
    ''' </summary>
    Private WithEvents ctxtFranchiseeName As DevExpress.XtraEditors.TextEdit

    ''' <summary>
    ''' Maps a toolbar item name to the matching form event, and names that match none of the nine
    ''' cases do nothing. RaiseEvent runs handlers synchronously, so exceptions from FindClick,
    ''' which has no Try of its own, also reach this Catch.
    ''' </summary>
    Private Sub brMainMenu_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs)
        Try
            Select Case (e.Item.Name)
                Case CCMResource.ct_AdNew
                    RaiseEvent NewClick()
                Case CCMResource.ct_AdEdit
                    RaiseEvent EditClick()
                Case CCMResource.ct_AdSave
                    RaiseEvent SaveClick()
                Case CCMResource.ct_AdDelete
                    RaiseEvent DeleteClick()
                Case CCMResource.ct_AdRefresh
                    blnRefreshClicked = True
                    RaiseEvent RefreshClick()
                Case CCMResource.ct_AdFind
                    RaiseEvent FindClick()
                Case CCMResource.ct_AdPrint
                    RaiseEvent PrintClick()
                Case CCMResource.ct_AdExit
                    RaiseEvent ExitClick()
                Case CCMResource.ct_AdCancel
                    RaiseEvent CancelClick()
            End Select
        Catch ex As Exception
            cmnparm.HandleException(ex, Me)
        End Try
    End Sub

    Private Sub frmidbifranchiseemast_NewClick() Handles Me.NewClick

        ' Clearing the controls comes before enabling them, so a new entry never starts with the
        ' previous record's values.
        Call objCommonFunctions.LD_ClearControls(Me)
        strFormMode = CCMResource.ct_faSAVEmod

        objCommonFunctions.LD_EnableChange(Me, True)
        objToolBar.LD_EnableDisableToolBar(brMainMenu, CCMResource.ct_faMadeSA)

        ' Runs after LD_EnableDisableToolBar so that Delete and Refresh stay disabled whatever
        ' that call set for them.
        For Each tbarmenu_entry In brMainMenu.Items
            If tbarmenu_entry.Name = CCMResource.ct_AdDelete Or tbarmenu_entry.Name = CCMResource.ct_AdRefresh Then
                tbarmenu_entry.Enabled = False
            End If
        Next tbarmenu_entry

        ' These three controls are switched off again, even though LD_EnableChange has just
        ' enabled the form.
        DNFillDisplay.Enabled = False
        ctxtBranchName.Enabled = False
        ctxtRegionName.Enabled = False
        ctxtFranchiseeCode.Text = ""
        Dim chn As Boolean

        ' Puts the cursor in the code field so that entry starts there.
        chn = ctxtFranchiseeCode.Focus
    End Sub

    Private Sub frmidbifranchiseemast_FindClick() Handles Me.FindClick
        Dim frmbr As New FrmCommonBrowse
        Dim lcSQlString As String = ""
        lcSQlString = lcSQlString + CCMResource.msZERO001
        lcSQlString = lcSQlString + CCMResource.msZERO002
        lcSQlString = lcSQlString + CCMResource.msZERO003
        lcSQlString = lcSQlString + CCMResource.msZEROA01
        lcSQlString = lcSQlString + CCMResource.msZERO005
        lcSQlString = lcSQlString + CCMResource.msZERO006A
        lcSQlString = lcSQlString + CCMResource.msZERO007
        lcSQlString = lcSQlString + CCMResource.msZERO008
        lcSQlString = lcSQlString + CCMResource.msZERO009
        lcSQlString = lcSQlString + CCMResource.msZERO006
        lcSQlString = lcSQlString + CCMResource.msZEROB01
        lcSQlString = lcSQlString + CCMResource.msZEROB02
        lcSQlString = lcSQlString + CCMResource.msZEROA02
        lcSQlString = lcSQlString + CCMResource.msZEROA03

        ' Only in the dev app layer is the query salted with a fresh random value after the
        ' separator. It is logged in plain and encrypted form, and cmnparm.g_RndmVal is
        ' overwritten on every call.
        If cmnparm.g_AppLayer = CCMResource.ct_DevAppLayerType Then
            cmnparm.g_RndmVal = CStr(Rnd())
            lcSQlString = lcSQlString + CCMResource.ct_RndmValSep + cmnparm.g_RndmVal
            Call CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Debugging, "QueryParam:" & lcSQlString)

            lcSQlString = CCMService.Common.CommonCryptoEngine.EncryptSql(lcSQlString, CCMResource.g_QueryString)
            Call CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Debugging, "EncrQueryParam:" & lcSQlString)
        End If
        With frmbr
            .pcBrowFormCap = CCMResource.msZEROC01
            .pcColWidth = "LFranchiseeCode-50, LFranchiseeName-200,LRegionCode-50,LRegionName-200,LBranchCode-50, LBranchName-200,LMobileNumber-200"
            .pcBrowQuery = lcSQlString
            ' Uses the same column key that FillFranchiseeDetails reads into ctxtFranchiseeCode.
            .pcBrowseInputString = CCMResource.msTWELVEONESIXSEVENZFC7
            .ShowDialog(Me)
            ' An empty return string means nothing was chosen, so nothing is loaded.
            If .pcBrowRetString = String.Empty Then
                Exit Sub
            End If
            Call FillFranchiseeDetails(frmbr.pcBrowRetString)
            ' Moves the navigator to the position reported by the browse dialog after the controls
            ' are filled.
            DNFillDisplay.Position = .pnNetPosition
        End With
        Exit Sub
    End Sub

    Private Sub FillFranchiseeDetails(ByVal strFranchiseeCode As String)
        Try
            Dim dpt6 As DataTable
            Dim mq0001ct As String = ""

            ' In VB a Nothing string equals an empty string, so an empty code also returns here
            ' without querying.
            If strFranchiseeCode = Nothing Then
                Exit Sub
            End If
            Dim QueryRet As String = ""
            mq0001ct = ""

            mq0001ct = mq0001ct + CCMResource.msZERO001
            mq0001ct = mq0001ct + CCMResource.msZERO002
            mq0001ct = mq0001ct + CCMResource.msZERO003
            mq0001ct = mq0001ct + CCMResource.msZEROA01
            mq0001ct = mq0001ct + CCMResource.msZERO005
            mq0001ct = mq0001ct + CCMResource.msZERO006A
            mq0001ct = mq0001ct + CCMResource.msZERO007
            mq0001ct = mq0001ct + CCMResource.msZERO008
            mq0001ct = mq0001ct + CCMResource.msZERO009
            mq0001ct = mq0001ct + CCMResource.msZERO006
            mq0001ct = mq0001ct + CCMResource.msZEROB01
            mq0001ct = mq0001ct + CCMResource.msZEROB02
            ' The first twelve fragments match the browse query. The tail then differs and adds a
            ' filter with the trimmed code concatenated directly into the query text.
            mq0001ct = mq0001ct + CCMResource.msZERO010A
            mq0001ct = mq0001ct + CCMResource.msZERO010 + strFranchiseeCode.Trim + CCMResource.msZERO011
            If cmnparm.g_AppLayer = CCMResource.ct_DevAppLayerType Then
                cmnparm.g_RndmVal = CStr(Rnd())
                mq0001ct = mq0001ct + CCMResource.ct_RndmValSep + cmnparm.g_RndmVal
                Call CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Debugging, "QueryParam:" & mq0001ct)

                mq0001ct = CCMService.Common.CommonCryptoEngine.EncryptSql(mq0001ct, CCMResource.g_QueryString)
                Call CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Debugging, "EncrQueryParam:" & mq0001ct)
            End If

            ' After the call, QueryRet is read as status text: its first two characters are a code
            ' and the rest is a message.
            dpt6 = cmnmod.gfn_GetDatafromNVDB(mq0001ct, cmnparm.ldFrnsTablName, cmnparm.dpServer, cmnparm.ld_CmnDBIpadress(0), QueryRet, cmnparm.g_AppLayer)
            ' Any status code other than msSIXZROS shows the message, but processing continues to
            ' the row check below.
            If QueryRet.Trim.Substring(0, 2) <> CCMResource.msSIXZROS Then

                Dim iz As DialogResult
                iz = DevExpress.XtraEditors.XtraMessageBox.Show(QueryRet.Substring(2).Trim, CCMResource.msZEROD01 + Me.Text, MessageBoxButtons.OK)

            End If
            ' With no rows, the controls keep whatever they held before.
            If dpt6.Rows.Count = 0 Then
                Exit Sub
            End If
            ctxtFranchiseeCode.Text = Trim(dpt6(0)(CCMResource.msTWELVEONESIXSEVENZFC7).ToString)
            ctxtFranchiseeName.Text = Trim(dpt6(0)(CCMResource.msTWELVEONESIXSEVENFN7).ToString)
            ' Unlike most fields, the region and branch codes are assigned without trimming.
            leRegionCode.Text = dpt6(0)(CCMResource.msSIXONEAONE).ToString
            ctxtRegionName.Text = Trim(dpt6(0)(CCMResource.msTWELVEONESIXSEVENRN7).ToString)
            leBranchCode.Text = dpt6(0)(CCMResource.msSEVENTWOONEFSU).ToString
            ctxtBranchName.Text = Trim(dpt6(0)(CCMResource.msTWELVEONESIXSEVENBN7).ToString)
            ctxtAddress1.Text = Trim(dpt6(0)(CCMResource.msSIXEIGHTONENINETWOONE).ToString)
            ctxtAddress2.Text = Trim(dpt6(0)(CCMResource.msSIXEIGHTONENINETWOTWO).ToString)
            ctxtAddress3.Text = Trim(dpt6(0)(CCMResource.msSIXEIGHTONENINETWOTHREE).ToString)
            leCityMast.Text = Trim(dpt6(0)(CCMResource.msTWELVEONESIXSEVENCTM7).ToString)
            ctxtPinCode.Text = Trim(dpt6(0)(CCMResource.msSIXEIGHTONENINETWOFOUR).ToString)
            leStateMast.Text = Trim(dpt6(0)(CCMResource.msTWELVEONESIXSEVENSTM7).ToString)
            ctxtCountry.Text = Trim(dpt6(0)(CCMResource.msSIXEIGHTONENINETWOFIVE).ToString)
            ctxtPhonenumber.Text = Trim(dpt6(0)(CCMResource.msSIXEIGHTONENINETWOSIX).ToString)
            ctxtFaxnumber.Text = Trim(dpt6(0)(CCMResource.msSIXEIGHTTWOTHREEONE).ToString)
            ctxtMobileNumber.Text = Trim(dpt6(0)(CCMResource.msSEVENTWOEIGHTTWO).ToString)
            ' The box is ticked only when the trimmed column equals msZERO025, compared without
            ' regard to case because of Option Compare Text.
            chkSendSMS.Checked = IIf(Trim(dpt6(0)(CCMResource.msFIVEZROSEVENFIVEFOURSEVENFOURV).ToString) = CCMResource.msZERO025, True, False)
            ctxtEmailID.Text = Trim(dpt6(0)(CCMResource.msSIXEIGHTTWOTHREETHREETHREE).ToString)
            ctxtContactPerson.Text = Trim(dpt6(0)(CCMResource.msSIXEIGHTTWOTHREEFOUR).ToString)

        Catch ex As Exception
            cmnparm.HandleException(ex, Me)
        End Try
    End Sub
End Class
