' Fills the LD details panel for the firm chosen in leldfirmname and keeps its client-type and
' round-off inputs consistent while the user edits them. UsrLDDetails_Load runs three queries
' filtered by that firm's code. Two of them bind trader pricing columns to the sub-broker grids,
' and the third binds the distinct book type, company and segment rows to the exchange-base grid.
' It then blanks the entry boxes and, for web users, unlocks editing. The Validating handlers do
' nothing while loFrmClientMaster.EntryCode is empty. Option Compare Text makes every "Yes", "No"
' and "W" test below case-insensitive.
Option Compare Text

Imports System.Data.Common
Imports CCMService.Authentication
Imports CCMService.Common
Imports CCMService.Entity
Imports TORVEDOR
Imports DevExpress.XtraGrid.Views.Grid

Partial Public Class UsrLDDetails
    Inherits DevExpress.XtraEditors.XtraUserControl

#Region "Pricing Rule List"
    ''' <summary>
    ''' Steps run top to bottom inside one Try, so an exception in any query skips every later step,
    ''' including the field clearing and the enabling.
    ''' </summary>
    Private Sub UsrLDDetails_Load()
        Try

            Dim lcSql As String = String.Empty
            Dim lcerr As String = String.Empty
            Dim loDataSet As DataTable = Nothing

            lcSql = String.Empty
            lcSql = lcSql & "select TR.subbrkcode ldsubbrkcode,tr.jobbing1 ldjob1,tr.jobbing2 ldjob2,"
            lcSql = lcSql & "tr.jobbing3 ldjob3,tr.jobbing4 ldjob4,tr.delivery1 lddel1,"
            lcSql = lcSql & "tr.delivery2 lddel2,tr.delivery3 lddel3,tr.delivery4 lddel4,"
            lcSql = lcSql & "tr.futures1 ldfut1,tr.futures2 ldfut2,tr.futures3 ldfut3,"
            lcSql = lcSql & "tr.futures4 ldfut4,tr.options1 ldoptions1,"
            lcSql = lcSql & "tr.options2 ldoptions2,tr.options3 ldoptions3,"
            lcSql = lcSql & "tr.options4 ldoptions4,tr.SLBMJOBBING1 ldSLBM1,tr.SLBMJOBBING2 ldSLBM2,"
            lcSql = lcSql & "tr.SLBMJOBBING3 ldSLBM3,tr.SLBMJOBBING4 ldSLBM4"
            lcSql = lcSql & " from TRADERMASTER tr"
            ' The firm code is embedded as a quoted literal with each apostrophe doubled, so a
            ' code such as O'Hara is sent as 'O''Hara' and does not end the string early.
            lcSql &= " where tr.subbrkcode = '" & Replace(Convert.ToString(leldfirmname.EditValue), "'", "''") & "'"

            ' In simulation mode the finished statement is logged in plain text first and then
            ' encrypted, and the encrypted text is what oloadDataIdtset receives along with the
            ' gblsimulation flag.
            If gblsimulation = 1 Then
                lmrnd = Rnd()
                lcSql = lcSql & " AND '" & lmrnd

                Logger.WriteLog(LogCategory.Production, "SQL = " & lcSql)
                lcSql = CommonCryptoEngine.EncryptSql(lcSql, "<sql-encryption-key>")
            End If

            loDataSet = oloadDataIdtset(lcSql, gblConnConfig, gblConnection, llDbConnectionTypeWeb(0), lcerr, gblsimulation)

            ' A grid is rebound only when rows come back, so a Nothing result or an empty result
            ' leaves the grid showing whatever it was bound to before.
            If loDataSet IsNot Nothing Then
                If loDataSet.Rows.Count > 0 Then

                    grconldsubbrk1and2.DataSource = loDataSet.DefaultView
                    grVwldsubbrk1and2.OptionsBehavior.Editable = True

                End If
            End If

            ' The per-slot jobbing, delivery, futures, options and SLBM boxes and the sub-broker
            ' codes are blanked after the grids load, so no stale entry from an earlier firm stays
            ' on screen.
            ctxtsubcode1.Text = String.Empty
            ctxtsubcode2.Text = String.Empty

            ntxtjobbing1.Text = ""
            ntxtjobbing2.Text = ""
            ntxtjobbing3.Text = ""
            ntxtjobbing4.Text = ""
            ntxtdelivery1.Text = ""
            ntxtdelivery2.Text = ""
            ntxtdelivery3.Text = ""
            ntxtdelivery4.Text = ""
            ntxtfutures1.Text = ""
            ntxtfutures2.Text = ""
            ntxtfutures3.Text = ""
            ntxtfutures4.Text = ""
            ntxtoptions1.Text = ""
            ntxtoptions2.Text = ""
            ntxtoptions3.Text = ""
            ntxtoptions4.Text = ""
            '## SLBM Grid
            ntxtSLBM1.Text = ""
            ntxtSLBM2.Text = ""
            ntxtSLBM3.Text = ""
            ntxtSLBM4.Text = ""

            ctxtvolbrokcode1.Text = String.Empty
            ctxtvolbrokcode2.Text = String.Empty

            '### Multi firm Added For Subbroker 3 and 4.

            loDataSet = Nothing

            ' The same TRADERMASTER columns for the same firm code are read again, this time into
            ' the grid for sub-brokers 3 and 4, following the same simulation and empty-result
            ' handling as above.
            lcSql = String.Empty
            lcSql = lcSql & "select TR.subbrkcode ldsubbrkcode,tr.jobbing1 ldjob1,tr.jobbing2 ldjob2,"
            lcSql = lcSql & "tr.jobbing3 ldjob3,tr.jobbing4 ldjob4,tr.delivery1 lddel1,"
            lcSql = lcSql & "tr.delivery2 lddel2,tr.delivery3 lddel3,tr.delivery4 lddel4,"
            lcSql = lcSql & "tr.futures1 ldfut1,tr.futures2 ldfut2,tr.futures3 ldfut3,"
            lcSql = lcSql & "tr.futures4 ldfut4,tr.options1 ldoptions1,"
            lcSql = lcSql & "tr.options2 ldoptions2,tr.options3 ldoptions3,"
            lcSql = lcSql & "tr.options4 ldoptions4,tr.SLBMJOBBING1 ldSLBM1,"
            lcSql = lcSql & "tr.SLBMJOBBING2 ldSLBM2,tr.SLBMJOBBING3 ldSLBM3,"
            lcSql = lcSql & "tr.SLBMJOBBING4 ldSLBM4"
            lcSql = lcSql & " from TRADERMASTER tr"
            lcSql &= " where tr.subbrkcode = '" & Replace(Convert.ToString(leldfirmname.EditValue), "'", "''") & "'"

            If gblsimulation = 1 Then
                lmrnd = Rnd()
                lcSql = lcSql & " AND '" & lmrnd

                Logger.WriteLog(LogCategory.Production, "SQL = " & lcSql)
                lcSql = CommonCryptoEngine.EncryptSql(lcSql, "<sql-encryption-key>")
            End If

            loDataSet = oloadDataIdtset(lcSql, gblConnConfig, gblConnection, llDbConnectionTypeWeb(0), lcerr, gblsimulation)

            If loDataSet IsNot Nothing Then
                If loDataSet.Rows.Count > 0 Then
                    grConldsubbrk3and4.DataSource = loDataSet.DefaultView
                    grVwldsubbrk3and4.OptionsBehavior.Editable = True
                End If
            End If
            '### End

            loDataSet = Nothing
            ' DISTINCT folds repeated pricing-rule rows into one row per book type, company and
            ' segment, joining the two rule tables on companyid and filtering on the rule table's
            ' sub-broker code.
            lcSql = String.Empty
            lcSql = lcSql & "select DISTINCT lddtlpricingrule.booktype ldbooktype,"
            lcSql = lcSql & "lddtlrulecode.companyid ldcompid,lddtlrulecode.segmentid ldsegmentid"
            lcSql = lcSql & " from lddtlpricingrule, lddtlrulecode"
            lcSql = lcSql & " where lddtlrulecode.companyid = lddtlpricingrule.companyid"
            lcSql &= " AND lddtlrulecode.subbrkcode = '" & Replace(Convert.ToString(leldfirmname.EditValue), "'", "''") & "'"
            If gblsimulation = 1 Then
                lmrnd = Rnd()
                lcSql = lcSql & " AND '" & lmrnd

                Logger.WriteLog(LogCategory.Production, "SQL = " & lcSql)
                lcSql = CommonCryptoEngine.EncryptSql(lcSql, "<sql-encryption-key>")
            End If

            loDataSet = oloadDataIdtset(lcSql, gblConnConfig, gblConnection, llDbConnectionTypeWeb(0), lcerr, gblsimulation)
            ' ClickNonUniqueUser("LDbutton") is called only when this query returns rows, and it
            ' runs before the grid is made editable.
            If loDataSet IsNot Nothing AndAlso loDataSet.Rows.Count > 0 Then
                grConldexchbase.DataSource = loDataSet.DefaultView
                loFrmClientMaster.ClickNonUniqueUser("LDbutton")
                grVwldexchbase.OptionsBehavior.Editable = True
            End If

            loDataSet = Nothing
            ctxtldcashsegment.Text = String.Empty
            ctxtldfuturestrades.Text = String.Empty
            ctxtldoptiontrades.Text = String.Empty

            ctxtNiftyRules.Text = String.Empty
            ctxtBankRules.Text = String.Empty
            ctxtStockRules.Text = String.Empty
            ctxtLDSLBMTrade.Text = String.Empty

            ctxtldcashsegment.Enabled = True
            ctxtldfuturestrades.Enabled = True
            ctxtldoptiontrades.Enabled = True

            ctxtNiftyRules.Enabled = True
            ctxtBankRules.Enabled = True
            ctxtStockRules.Enabled = True
            ctxtLDSLBMTrade.Enabled = True

            ' Only user type "W" with a non-empty connection config unlocks the four sub-broker
            ' group boxes and both grids. The two multi-firm grids on loUsrMultiFirm are unlocked
            ' as well. Any other user type leaves these controls in whatever state they already
            ' had.
            If gblSDWUserType = "W" Then
                If gblConnConfig <> "" Then
                    grpldsubbrokerdetailes1.Enabled = True
                    grpldsubbrokerdetailes2.Enabled = True
                    ' #360060
                    grpldsubbrokerdetailes3.Enabled = True
                    grpldsubbrokerdetailes4.Enabled = True
                    grVwldsubbrk1and2.OptionsBehavior.Editable = True
                    ' #360060
                    grVwldsubbrk3and4.OptionsBehavior.Editable = True

                    ' #413223 MultiFirm Griod Edit Permissions Added.
                    loFrmClientMaster.loUsrMultiFirm.grVwMFSubbrk1and2.OptionsBehavior.Editable = True
                    ' #360060
                    loFrmClientMaster.loUsrMultiFirm.grVwMFSubbrk3and4.OptionsBehavior.Editable = True
                    ' #413223
                End If
            End If
            loDataSet = Nothing
        Catch ex As Exception
            ' Exceptions are passed to gblErrorHandler rather than rethrown, so loading ends
            ' quietly at the point of failure.
            gblErrorHandler(ex, Nothing)
        End Try
    End Sub

    Private Sub ctxtldsubgroup_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles ctxtldsubgroup.Validating
        Try
            ' An empty EntryCode turns this handler into a no-op, and the same guard starts every
            ' Validating handler in this region.
            If loFrmClientMaster.EntryCode = "" Then Exit Sub
            If ctxtldsubgroup.Text <> "" Then
                ' A blank sub-group passes. Otherwise a failed ValidateEntry sets e.Cancel, which
                ' holds focus in the box until the value is accepted.
                If Not loFrmClientMaster.ValidateEntry("ldsubgroup", "", "", "", "") Then e.Cancel = True
            End If
        Catch ex As Exception
            gblErrorHandler(ex, Nothing)
        End Try
    End Sub

    Private Sub ctxtbrokerageroundoff_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles ctxtbrokerageroundoff.Validating

        Try
            If loFrmClientMaster.EntryCode = "" Then Exit Sub
            If ctxtbrokerageroundoff.Text <> "" Then
                ' "No" blanks and locks the round-off amount, and "Yes" seeds it with 1 and
                ' unlocks it. Any other text leaves the amount as it was.
                If ctxtbrokerageroundoff.Text = "No" Then
                    ntxtroundoffby.Text = ""
                    ntxtroundoffby.Enabled = False
                ElseIf ctxtbrokerageroundoff.Text = "Yes" Then
                    ntxtroundoffby.Text = "1"
                    ntxtroundoffby.Enabled = True
                End If
            End If

        Catch ex As Exception
            gblErrorHandler(ex, Nothing)
        End Try

    End Sub

    ''' <summary>
    ''' Passing True clears and disables both interest inputs. The default False only re-enables
    ''' them and keeps any values already typed.
    ''' </summary>
    Private Sub sbenableinterestfields(Optional llreadonly As Boolean = False)
        If llreadonly = True Then
            ntxtinterestrate.Text = ""
            ntxtinterestrate.Enabled = False
            ntxtgraceperiod.Text = ""
            ntxtgraceperiod.Enabled = False
        Else
            ntxtinterestrate.Enabled = True
            ntxtgraceperiod.Enabled = True
        End If
    End Sub

    Private Sub ctxtinstitutionalclient_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles ctxtinstitutionalclient.Validating

        Try
            If loFrmClientMaster.EntryCode = "" Then Exit Sub
            If ctxtinstitutionalclient.Text <> "" Then

                ' Choosing "Yes" turns the other three client-type flags to "No", so at most one
                ' of the four stays "Yes". Setting Text from code does not raise their Validating
                ' events, so this change does not cascade back to this box.
                If ctxtinstitutionalclient.Text = "Yes" Then
                    ctxtfiiclient.Text = "No"
                    ctxtwarehousingclient.Text = "No"
                    ctxtowntradingac.Text = "No"
                    ctxtchargestttaxes.Enabled = True
                    ' The interest rate box is unlocked only when element 16 of lflastrec reads
                    ' "Subsequent". Otherwise its enabled state is left unchanged.
                    If lflastrec(16) = "Subsequent" Then
                        ntxtinterestrate.Enabled = True
                    End If

                End If
            End If
        Catch ex As Exception
            gblErrorHandler(ex, Nothing)
        End Try

    End Sub

    Private Sub ctxtfiiclient_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles ctxtfiiclient.Validating

        Try
            If loFrmClientMaster.EntryCode = "" Then Exit Sub
            If ctxtfiiclient.Text <> "" Then
                ' Unlike the institutional handler, a "Yes" here only resets the other three flags
                ' to "No". The charges and interest fields are not touched, and a "No" changes
                ' nothing.
                If ctxtfiiclient.Text = "Yes" Then
                    ctxtinstitutionalclient.Text = "No"
                    ctxtwarehousingclient.Text = "No"
                    ctxtowntradingac.Text = "No"
                End If
            End If
        Catch ex As Exception
            gblErrorHandler(ex, Nothing)
        End Try

    End Sub

    Private Sub ctxtwarehousingclient_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles ctxtwarehousingclient.Validating

        Try

            If loFrmClientMaster.EntryCode = "" Then Exit Sub
            If ctxtwarehousingclient.Text <> "" Then
                ' Warehousing "Yes" resets institutional, FII and own-trading to "No", keeping the
                ' same one-"Yes" rule as the two handlers above it.
                If ctxtwarehousingclient.Text = "Yes" Then
                    ctxtinstitutionalclient.Text = "No"
                    ctxtfiiclient.Text = "No"
                    ctxtowntradingac.Text = "No"
                End If
            End If
        Catch ex As Exception
            gblErrorHandler(ex, Nothing)
        End Try

    End Sub
#End Region
End Class
