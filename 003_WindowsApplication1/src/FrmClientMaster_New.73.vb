' Resets the client master form to a blank state for a new client, but only after the user
' confirms the clear prompt. It clears the mandatory markers for the current account type, then
' empties the text boxes, grids, lookups and the detail user controls. It also sets the visibility
' of the menu bar items, restores the change flags and counters, and generates a fresh client
' code. Option Compare Text makes every string comparison here case-insensitive, including the
' depository parameter and the bar item Tag checks.
Option Compare Text

Imports DevExpress.XtraEditors
Imports DevExpress.Utils
Imports System.Drawing.Drawing2D
Imports System.Data.OleDb
Imports DevExpress.XtraEditors.Repository

Imports DevExpress.XtraPrinting

Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.Spreadsheet

Imports CDocuments = CCMService.Entity.CDocuments
Imports DevExpress.XtraBars
Imports CCMService.Common
Imports CCMService.Entity
Partial Public Class FrmClientMaster_New
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails


    ''' <summary>
    ''' These are shared fields of the partial form, and NewClientRecord resets them. It blanks the
    ''' three client strings, zeroes the counters and sets the flags, so code that reads them after
    ''' a clear sees a new, unloaded record.
    ''' </summary>
    Friend cTMPClient As String
    Friend bnormaladd As Boolean
    Friend cClientaccountformno As String
    Dim cTMPSettleBlkBM As String
    Friend iclientcount As Integer
    Friend mbinitialscreen As Boolean
    Friend mbRefereshDocInfo As Boolean
    Friend mbFormChanged As Boolean
    Friend bnormallead As Boolean
    Friend mbgriddistchanged As Boolean
    Friend mbgridleadchanged As Boolean
    Friend mbgriddocchanged As Boolean
    Friend mbgridaddrchanged As Boolean
    Friend mbgridbankchanged As Boolean
    Friend mbRecordLoaded As Boolean
    Dim mnQCSRowNo As Integer
    Dim mncgSrNo As Integer



    ''' <summary>
    ''' Does nothing unless the user answers Yes. If any step throws, the cursor is restored and the
    ''' exception goes to DllErrorHandler, and the steps already run stay applied.
    ''' </summary>
    Private Sub NewClientRecord()
        Dim objLDFunctions As LDcommonFunctions = New LDcommonFunctions()
        Try
            If XtraMessageBox.Show("Do You Want to Clear the Fields ?", "Clear Fields", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                gbAuthView = False
                Me.Cursor = Cursors.WaitCursor
                cTMPClient = ""
                cClientaccountformno = ""
                cTMPSettleBlkBM = ""

                ' Active Client is cleared for every account type. The Select then clears the
                ' markers for the type still selected, which is read before leAcType is reset
                ' below. For example, type 5 clears Clearing Stock and Trade Cash. Types 3 and 7
                ' clear the most, and any value outside 1 to 7 clears only Active Client.
                ClearMandatory("Active Client")

                Select Case leAcType.EditValue
                    Case 1
                        ClearMandatory("Clearing Stock")
                    Case 2
                        ClearMandatory("Call and Trade")
                        ClearMandatory("Stock Lending")
                        ClearMandatory("F&O Pledge")
                    Case 3
                        ClearMandatory("Clearing Stock")
                        ClearMandatory("Call and Trade")
                        ClearMandatory("Stock Lending")
                        ClearMandatory("F&O Pledge")
                    Case 4
                        ClearMandatory("Trade Cash")
                    Case 5
                        ClearMandatory("Clearing Stock")
                        ClearMandatory("Trade Cash")
                    Case 6
                        ClearMandatory("Call and Trade")
                        ClearMandatory("Stock Lending")
                        ClearMandatory("F&O Pledge")
                        ClearMandatory("Trade Cash")
                    Case 7
                        ClearMandatory("Clearing Stock")
                        ClearMandatory("Call and Trade")
                        ClearMandatory("Stock Lending")
                        ClearMandatory("F&O Pledge")
                        ClearMandatory("Trade Cash")
                End Select

                ClearTextBoxes(Me)
                clrgrid()
                ClearLookupValues()

                ' The new record defaults to account type 1. This assignment must follow the
                ' Select above, or the markers for the previous type would be left set.
                leAcType.EditValue = 1
                ClearClass(loUsrGenInfo, False)
                ClearClass(loUsrKRADetails, False)
                ClearClass(loUsrLDDetails, False)
                ClearClass(loUsrCDSLDetails, False)
                ClearClass(loUsrNSDLDetails, False)
                ClearClass(loUsrFATCADet, False)
                ClearClass(loUsrStockHolding, False)
                ' Only one branch runs, chosen by the depository setting in gaCompanyParams(16).
                ' Because comparison is case-insensitive, "cdsl" also matches. Any other value
                ' clears none of these three controls.
                If gaCompanyParams(16) = "CDSL" Then
                    ClearControlValues(loUsrNORBENODetails, False)
                ElseIf gaCompanyParams(16) = "CDSL & NSDL" Then
                    ClearClass(loUsrSpecDetails, False)
                ElseIf gaCompanyParams(16) = "NSDL" Then
                    ClearClass(loUsrDalveZoDet, False)
                End If

                ' JV details are cleared only when the registration mode is exactly "Trade Cash
                ' Only", ignoring case.
                If gcRegistrationDetail = "Trade Cash Only" Then
                    ClearControlValues(loUsrJVDetails, False)
                End If


                ' Dependent fields, panels and grids start disabled, and the two check boxes start
                ' unchecked, so a new record begins with them locked.
                loUsrLDDetails.ctxtfinancialmarginac.Enabled = False

                loUsrMultiFirm.pnlMFBankDet.Enabled = False
                loUsrMultiFirm.pnlMFDPDet.Enabled = False
                EnableDisablegrids(False)
                loUsrJVDetails.chkclearjvdetails.Enabled = False
                loUsrJVDetails.chkclearjvdetails.CheckState = CheckState.Unchecked
                loUsrGenInfo.chkselectdummyrecord.CheckState = CheckState.Unchecked
                loUsrGenInfo.ctxtGenCommonBranch.Enabled = False

                ' Both branches have the same effect: items tagged "Index Search" are hidden and
                ' every other item with a non-empty Tag is shown. Items whose Tag is empty or
                ' Nothing keep their current visibility, because Nothing compares equal to "" in
                ' VB. barItem is typed as Object, so these Tag and Visibility accesses are late
                ' bound.
                If cAppProdPath = "CRAWL" Or cAppProdPath = "SPIDER" Then


                    Dim itemCollection As DevExpress.XtraBars.BarItems

                    itemCollection = barmgrclmast.Items
                    For Each barItem As Object In itemCollection


                        'we need to check if the current bar contains a sub menu item

                        If Not barItem.Tag = "" Then
                            'set the sub menu property to be not visible
                            If barItem.Tag = "Index Search" Then
                                barItem.Visibility = BarItemVisibility.Never
                            Else
                                barItem.Visibility = BarItemVisibility.Always
                            End If

                        End If

                    Next

                Else
                    Dim itemCollections As DevExpress.XtraBars.BarItems

                    itemCollections = barmgrclmast.Items
                    For Each barItem As Object In itemCollections


                        'we need to check if the current bar contains a sub menu item

                        If Not barItem.Tag = "" Then
                            'set the sub menu property to be not visible
                            If barItem.Tag = "Index Search" Or barItem.Tag = "" Then
                                barItem.Visibility = BarItemVisibility.Never
                            Else
                                barItem.Visibility = BarItemVisibility.Always
                            End If

                        End If

                    Next

                End If

                ' All change flags are set to True and mbRecordLoaded to False, which marks the
                ' form as holding a new, unloaded record. The previous-value counters below are
                ' zeroed so nothing from the last client carries over.
                mbValidDOB = True
                mbjobbbrok = True
                mbinitialscreen = True
                mbRefereshDocInfo = True
                mbFormChanged = True
                bnormallead = True
                mbgriddistchanged = True
                mbgridleadchanged = True
                mbgridaddrchanged = True
                mbgriddocchanged = True
                mbgridbankchanged = True
                mbRecordLoaded = False
                bnormaladd = False
                mncgSrNo = 0
                mnQCSRowNo = 0
                iclientcount = 0
                mnOldjob2 = 0
                mnOldjob3 = 0
                mnOldjob4 = 0
                mnOlddel1 = 0
                mnOlddel2 = 0
                mnOlddel3 = 0
                mnOlddel4 = 0
                mnOldfut1 = 0
                mnOldfut2 = 0
                mnOldfut3 = 0
                mnOldfut4 = 0
                mnOldopt1 = 0
                mnOldopt2 = 0
                mnOldopt3 = 0
                mnOldopt4 = 0
                mnOldSLBM1 = 0
                mnOldSLBM2 = 0
                mnOldSLBM3 = 0
                mnOldSLBM4 = 0
                mnFocusrow = 0
                ' The deleted list is cleared only when mnpcommonclientnumber is 0; otherwise it
                ' is kept. The same number is then passed to GenerateClientCode.
                If mnpcommonclientnumber = 0 Then
                    clrdeletedlist()
                End If
                ' The code is generated after all clearing is done. The account type and client
                ' code editors are then disabled, so the default type and the generated code
                ' cannot be edited.
                ShowGeneralinfo()
                GenerateClientCode(mnpcommonclientnumber)
                leAcType.Enabled = False
                ctxtClientCode.Enabled = False
                Me.Cursor = Cursors.Arrow
            End If
        Catch ex As Exception
            ' The cursor is restored here because the wait cursor was set before the step that
            ' threw.
            Me.Cursor = Cursors.Arrow
            DllErrorHandler(ex, Nothing)
        End Try

    End Sub



End Class
