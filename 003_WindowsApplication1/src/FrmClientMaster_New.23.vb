' Drives the client form's menu captions from the section key passed in: it sets the header
' caption, and for users with the right rights it shows the admin dummy-record item and sets the
' add-item caption. For most sections that caption is the latest add date, read with a MAX query
' on that section's table for the current client number. Option Compare Text makes every string
' "=" in this file case-insensitive, so section keys match the caption constants whatever their
' case.
Option Compare Text

Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views
Imports DevExpress.XtraBars
Imports DevExpress.XtraTreeList
Imports LdSchil
Imports DevExpress.XtraCharts
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraGrid.Views.Tile
Imports DevExpress.XtraEditors.Repository
Imports Renci.SshNet
Imports System.Data.SqlClient
Imports DevExpress.XtraSpellChecker
Imports DevExpress.XtraPrinting.Export.Pdf
Imports DevExpress.Office.Utils
Imports System.Windows.Forms
Imports DevExpress.XtraBars.FluentDesignSystem
Imports DevExpress.XtraScheduler

Partial Public Class FrmClientMaster_New
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Runs top to bottom in one pass: header caption first, then the rights checks on slot 16 of
    ''' clsMain.arrUserRights, then at most one database query. Nothing is returned; the work is
    ''' done by changing mnuMenuName, MNPShowDummyBNClients and mnuAdditem.
    ''' </summary>
    Private Sub AddMenuItem(ByVal pstrMenu As String)
        Dim lstrSql As String = ""
        Dim e As String = ""
        Dim dt As DataTable
        Dim menuname As String = ""

        Try
            ' The clientinfo key, and any key not listed below, leave menuname empty, so the
            ' header caption is cleared rather than kept from an earlier call.
            If pstrMenu = clientinfo Then
                menuname = ""
            Else
                If pstrMenu = lcclientm Then
                    menuname = lcclientm
                ElseIf pstrMenu = lcclientinformation Or pstrMenu = "" Then
                    menuname = lcclientinformation
                ElseIf pstrMenu = lcontacts Then
                    menuname = lcontacts
                ElseIf pstrMenu = lccarrier Then
                    menuname = lccarrier
                ElseIf pstrMenu = lcformula Then
                    menuname = lcformula
                ElseIf pstrMenu = lcinsuranceinformation Then
                    menuname = lcinsuranceinformation
                ElseIf pstrMenu = lcaudit Then
                    menuname = lcaudit
                ElseIf pstrMenu = lctaxes Then
                    menuname = lctaxes
                ElseIf pstrMenu = lchistory Then
                    menuname = lchistory
                ElseIf pstrMenu = lcWorkersComp Then
                    menuname = lcWorkersComp
                ElseIf pstrMenu = lcemailattachment Then
                    menuname = lcemailattachment
                ElseIf pstrMenu = lcreconcile Then
                    menuname = lcreconcile
                ElseIf pstrMenu = lcdeparture Then
                    menuname = lcontacts
                ElseIf pstrMenu = lclastinsratecalDate Then
                    menuname = lclastinsratecalDate
                End If
            End If

            ' This is set before any rights check, so every user gets the header caption whatever
            ' their rights.
            mnuMenuName.Caption = menuname


            ' Only the exact text "Admin" (in any case) shows the dummy-record item. Nothing in
            ' this method hides it again, so once shown it stays visible on later calls. An Admin
            ' value never enters the Edit branch below, so the add-item item is left untouched for
            ' admins.
            If clsMain.arrUserRights(16).ToString = "Admin" Then
                MNPShowDummyBNClients.Visibility = BarItemVisibility.Always
                MNPShowDummyBNClients.Visibility = BarItemVisibility.Always
                MNPShowDummyBNClients.Caption = lcassigndummyrecord

            End If

            ' For Edit users the add item is made visible first. Only the final Else branch hides
            ' it again, so every section with a query keeps it visible even when the query returns
            ' nothing.
            If clsMain.arrUserRights(16).ToString = "Edit" Then

                mnuAdditem.Visibility = BarItemVisibility.Always
                mnuAdditem.Visibility = BarItemVisibility.Always

                ' Client master and the last-insurance-rate-date section show the CustomerMaster
                ' caption and run no query.
                If pstrMenu = lcclientm Or pstrMenu = lclastinsratecalDate Then
                    mnuAdditem.Caption = CustomerMaster.Caption
                Else

                    If pstrMenu = lcclientinformation Or pstrMenu = "" Then
                        lstrSql = String.Empty
                        ' Every query branch builds the same shape: one row holding MAX of a date
                        ' column, aliased date1, filtered on the client number in
                        ' mnpcommonclientnumber. That number is pasted into the text as it stands,
                        ' so for a client number 1205 the filter reads "tmc_additem_clno = 1205".
                        lstrSql = lstrSql + "SELECT max(tmc_additem_date)as date1"
                        lstrSql = lstrSql + vbCrLf + "FROM ldtmclient where tmc_additem_clno"
                        lstrSql = lstrSql + " = " & mnpcommonclientnumber & ""
                        ' Connection mode 1 appends a random Rnd value as a trailing SQL comment
                        ' and stores the same value in clsMain.lstrActivityLog. It logs the
                        ' readable statement and only then encrypts it. The comment is added
                        ' before encryption, so the marker travels inside the encrypted statement,
                        ' and the log entry stays readable. In other modes the plain text is sent.
                        If clsMain.glbConnectionMode = 1 Then
                            clsMain.lstrActivityLog = CStr(Rnd())
                            lstrSql = lstrSql + " --" + clsMain.lstrActivityLog
                            CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.MNPMessage, "Addcompanyflow: " + lstrSql)
                            lstrSql = CCMService.Common.CommonCryptoEngine.EncryptSql(lstrSql, "YOUR_SQL_ENCRYPTION_KEY")
                        End If
                        ' If the call returns Nothing, the caption keeps whatever it held from an
                        ' earlier call.
                        dt = clsComFuncODP.ExecuteSql(lstrSql, clsMain.glbMasterConnectionstringPooling, clsMain.glbDataProvider, clsMain.arrConnectionInfo(0), e, clsMain.glbConnectionMode)
                        If dt IsNot Nothing Then
                            ' MAX over no matching rows gives a NULL, and IsDate is False for it,
                            ' so the caption falls back to lcclientinformation. A date value is
                            ' shown as the date. IIf evaluates both arguments, which is harmless
                            ' here because reading a DBNull field does not throw.
                            If dt.Rows.Count > 0 Then mnuAdditem.Caption = IIf(IsDate(dt.Rows(0)("date1")), dt.Rows(0)("date1"), lcclientinformation)
                            ' Each branch disposes its table right after reading the single cell
                            ' it needs.
                            dt.Dispose()
                        End If

                    ElseIf pstrMenu = lcontacts Or pstrMenu = lcdeparture Then
                        lstrSql = String.Empty
                        lstrSql = lstrSql + "SELECT max(tmc_manualcode_add_date)as date1"
                        lstrSql = lstrSql + vbCrLf + "FROM ldtmclient where tmc_additem_clno"
                        lstrSql = lstrSql + " = " & mnpcommonclientnumber & ""


                        If clsMain.glbConnectionMode = 1 Then
                            clsMain.lstrActivityLog = CStr(Rnd())
                            lstrSql = lstrSql + " --" + clsMain.lstrActivityLog
                            CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.MNPMessage, "Addcompanyflow: " + lstrSql)
                            lstrSql = CCMService.Common.CommonCryptoEngine.EncryptSql(lstrSql, "YOUR_SQL_ENCRYPTION_KEY")
                        End If
                        dt = clsComFuncODP.ExecuteSql(lstrSql, clsMain.glbMasterConnectionstringPooling, clsMain.glbDataProvider, clsMain.arrConnectionInfo(0), e, clsMain.glbConnectionMode)
                        If dt IsNot Nothing Then
                            ' Contacts and departure show an empty caption when no date exists, so
                            ' the item stays visible with no text.
                            If dt.Rows.Count > 0 Then mnuAdditem.Caption = IIf(IsDBNull(dt.Rows(0)("date1")), "", dt.Rows(0)("date1"))
                            dt.Dispose()
                        End If

                    ElseIf pstrMenu = lcformula Then
                        lstrSql = String.Empty


                        lstrSql = lstrSql + "SELECT max(fee_additem_date) as date1"
                        lstrSql = lstrSql + vbCrLf + "FROM ldtfeemain where fee_additem_clno"
                        lstrSql = lstrSql + " = " & mnpcommonclientnumber & ""
                        If clsMain.glbConnectionMode = 1 Then
                            clsMain.lstrActivityLog = CStr(Rnd())
                            lstrSql = lstrSql + " --" + clsMain.lstrActivityLog
                            CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.MNPMessage, "Addcompanyflow: " + lstrSql)
                            lstrSql = CCMService.Common.CommonCryptoEngine.EncryptSql(lstrSql, "YOUR_SQL_ENCRYPTION_KEY")
                        End If
                        dt = clsComFuncODP.ExecuteSql(lstrSql, clsMain.glbMasterConnectionstringPooling, clsMain.glbDataProvider, clsMain.arrConnectionInfo(0), e, clsMain.glbConnectionMode)
                        If dt IsNot Nothing Then
                            ' When there is no formula add date, the caption falls back to
                            ' clientinfo rather than empty text.
                            If dt.Rows.Count > 0 Then mnuAdditem.Caption = IIf(IsDBNull(dt.Rows(0)("date1")), clientinfo, dt.Rows(0)("date1"))
                            dt.Dispose()
                        End If

                    ElseIf pstrMenu = lcinsuranceinformation Then
                        lstrSql = String.Empty
                        lstrSql = lstrSql + "SELECT max(emi_additem_date)as date1"
                        lstrSql = lstrSql + vbCrLf + "FROM ldtempinsurance where emi_additem_clno"
                        lstrSql = lstrSql + " = " & mnpcommonclientnumber & ""
                        If clsMain.glbConnectionMode = 1 Then
                            clsMain.lstrActivityLog = CStr(Rnd())
                            lstrSql = lstrSql + " --" + clsMain.lstrActivityLog
                            CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.MNPMessage, "Addcompanyflow: " + lstrSql)
                            lstrSql = CCMService.Common.CommonCryptoEngine.EncryptSql(lstrSql, "YOUR_SQL_ENCRYPTION_KEY")
                        End If
                        dt = clsComFuncODP.ExecuteSql(lstrSql, clsMain.glbMasterConnectionstringPooling, clsMain.glbDataProvider, clsMain.arrConnectionInfo(0), e, clsMain.glbConnectionMode)
                        If dt IsNot Nothing Then
                            If dt.Rows.Count > 0 Then mnuAdditem.Caption = IIf(IsDBNull(dt.Rows(0)("date1")), "", dt.Rows(0)("date1"))
                            dt.Dispose()
                        End If

                    ElseIf pstrMenu = lcaudit Or pstrMenu = lcreconcile Or pstrMenu = lccarrier Or pstrMenu = lcemailattachment Or pstrMenu = lcWorkersComp Then

                        lstrSql = String.Empty


                        lstrSql = lstrSql + " select max(bco_additem_date) as date1"
                        lstrSql = lstrSql + vbCrLf + "from ldtbcarrier where bco_additem_clno"
                        lstrSql = lstrSql + " = " & mnpcommonclientnumber & ""
                        If clsMain.glbConnectionMode = 1 Then
                            clsMain.lstrActivityLog = CStr(Rnd())
                            lstrSql = lstrSql + " --" + clsMain.lstrActivityLog
                            CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.MNPMessage, "Addcompanyflow: " + lstrSql)
                            lstrSql = CCMService.Common.CommonCryptoEngine.EncryptSql(lstrSql, "YOUR_SQL_ENCRYPTION_KEY")
                        End If
                        dt = clsComFuncODP.ExecuteSql(lstrSql, clsMain.glbMasterConnectionstringPooling, clsMain.glbDataProvider, clsMain.arrConnectionInfo(0), e, clsMain.glbConnectionMode)
                        If dt IsNot Nothing Then
                            If dt.Rows.Count > 0 Then mnuAdditem.Caption = IIf(IsDBNull(dt.Rows(0)("date1")), "", dt.Rows(0)("date1"))
                            dt.Dispose()
                        End If

                    ElseIf pstrMenu = lctaxes Then
                        lstrSql = String.Empty
                        lstrSql = lstrSql + "SELECT max(TAX_add_date) as date1"
                        lstrSql = lstrSql + vbCrLf + "FROM LDTYPTAXES where TAX_add_clno"
                        ' Taxes compares with LIKE instead of "=". With no wildcard characters in
                        ' the client number, this matches the same rows as an equality test on the
                        ' text.
                        lstrSql = lstrSql + " like  " & mnpcommonclientnumber & ""
                        If clsMain.glbConnectionMode = 1 Then
                            clsMain.lstrActivityLog = CStr(Rnd())
                            lstrSql = lstrSql + " --" + clsMain.lstrActivityLog
                            CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.MNPMessage, "Addcompanyflow: " + lstrSql)
                            lstrSql = CCMService.Common.CommonCryptoEngine.EncryptSql(lstrSql, "YOUR_SQL_ENCRYPTION_KEY")
                        End If

                        dt = clsComFuncODP.ExecuteSql(lstrSql, clsMain.glbMasterConnectionstringPooling, clsMain.glbDataProvider, clsMain.arrConnectionInfo(0), e, clsMain.glbConnectionMode)
                        If dt IsNot Nothing Then
                            If dt.Rows.Count > 0 Then mnuAdditem.Caption = IIf(IsDBNull(dt.Rows(0)("date1")), "", dt.Rows(0)("date1"))
                            dt.Dispose()
                        End If

                    ElseIf pstrMenu = lchistory Then
                        lstrSql = String.Empty
                        lstrSql = lstrSql + "SELECT max(herror_add_date) as date1"
                        lstrSql = lstrSql + vbCrLf + "FROM ldtherror where herror_additem_clno"
                        lstrSql = lstrSql + " = " & mnpcommonclientnumber & ""
                        If clsMain.glbConnectionMode = 1 Then
                            clsMain.lstrActivityLog = CStr(Rnd())
                            lstrSql = lstrSql + " --" + clsMain.lstrActivityLog
                            CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.MNPMessage, "Addcompanyflow: " + lstrSql)
                            lstrSql = CCMService.Common.CommonCryptoEngine.EncryptSql(lstrSql, "YOUR_SQL_ENCRYPTION_KEY")
                        End If
                        dt = clsComFuncODP.ExecuteSql(lstrSql, clsMain.glbMasterConnectionstringPooling, clsMain.glbDataProvider, clsMain.arrConnectionInfo(0), e, clsMain.glbConnectionMode)
                        If dt IsNot Nothing Then
                            ' As with formulas, a missing history date falls back to clientinfo.
                            If dt.Rows.Count > 0 Then mnuAdditem.Caption = IIf(IsDBNull(dt.Rows(0)("date1")), clientinfo, dt.Rows(0)("date1"))
                            dt.Dispose()
                        End If
                    Else

                        ' Any key not handled above is hidden here, including clientinfo itself,
                        ' so an Edit user sees no add item for those sections.
                        mnuAdditem.Visibility = BarItemVisibility.Never

                    End If
                End If


            End If
        Catch ex As Exception
            ' Errors are logged and swallowed. Captions and visibility already set before the
            ' failure stay as they are, and the caller is not told.
            Call clsMain.WriteLogFile(ex, Nothing)
        End Try

    End Sub

End Class
