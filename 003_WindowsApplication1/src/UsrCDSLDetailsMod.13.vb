' Handles field events on the CDSL details control. Leaving the POA id box either clears the POA
' grid or fills it with account holders from cdslholder and stamps its rows. Branch code, family
' code and MICR entries are checked through frmmain.ValidateEntry. Moving across columns in the
' fees grid fills in default date range values. Each handler returns at once while
' frmmain.gblcdscloseuocode is empty and logs exceptions raised inside its Try through
' mdlGeneral.CreateLog. Option Compare Text makes every = and < on strings here ignore case, so a
' gblTestMode of "y" counts as "Y".
Option Compare Text

Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.Utils
Imports DevExpress.XtraGrid.Views.Base
Imports CCMService.Common

Partial Public Class UsrCDSLDetailsMod
    Inherits DevExpress.XtraEditors.XtraUserControl

    ''' <summary>
    ''' Runs after the POA id box passes validation. With an empty id it clears and locks the POA
    ''' detail fields and unbinds the POA grid. With an id it copies the id into the setup id box
    ''' and makes the POA grid editable. It then loads candidate holders if the grid is empty, or
    ''' writes the id into blank POA id cells if the grid has rows.
    ''' </summary>
    Private Sub ctxtcdslpoaid_Validated(sender As Object, e As EventArgs) Handles ctxtcdslpoaid.Validated

        Dim dttable As DataTable
        Dim strsql = ""
        Dim errormsg = ""

        Try

            If frmmain.gblcdscloseuocode = "" Then
                Exit Sub
            End If


            If ctxtcdslpoaid.Text = "" Then

                ctxtcdslsetuppoaid.Text = ""
                ddpcdslpoaeffectivefrom.Text = ""
                ddpcdslpoasetupdate.Text = ""
                ddpcdslpoaeffectiveupto.Text = ""
                ctxtcdslpoagpabpaflag.Text = ""
                ctxtcdslpoaoremarks.Text = ""
                ctxtcdslpoaoperatoracflag.Text = ""
                ctxtcdslpoaoperatoracflag.Text = ""


                ddpcdslpoaeffectivefrom.Enabled = False
                ddpcdslpoasetupdate.Enabled = False
                ddpcdslpoaeffectiveupto.Enabled = False
                ctxtcdslsetuppoaid.Enabled = False
                ctxtcdslpoagpabpaflag.Enabled = False
                ctxtcdslpoaoremarks.Enabled = False
                ctxtcdslpoaoperatoracflag.Enabled = False

                ' Dropping the data source empties the grid, so the next non-empty id sees
                ' RowCount 0 and reloads the holder list.
                grConcdslmasterpoa.DataSource = Nothing

                grvwcdslmasterpoa.OptionsBehavior.Editable = False
                grConcdslholder.Enabled = True

                grvwcdslholder.OptionsBehavior.Editable = False

            Else
                grpcdslpoadetails.Enabled = True

                ctxtcdslsetuppoaid.Text = sender.Text

                ddpcdslpoaeffectivefrom.Enabled = False
                ddpcdslpoasetupdate.Enabled = False
                ddpcdslpoaeffectiveupto.Enabled = False
                ctxtcdslsetuppoaid.Enabled = False
                ctxtcdslpoagpabpaflag.Enabled = False
                ctxtcdslpoaoremarks.Enabled = False
                ctxtcdslpoaoperatoracflag.Enabled = False

                grvwcdslmasterpoa.OptionsBehavior.Editable = True
                grvwcdslholder.OptionsBehavior.Editable = False


                dttable = Nothing
                ' The list is reloaded only when the grid is empty, so rows the user has already
                ' worked on are kept and only get the id filled in below.
                If grvwcdslmasterpoa.RowCount = 0 Then

                    ' Candidates are holders with both family and branch code set that are not
                    ' already in ccmpoagrpdetail under a cdsl id that has a ccmpoagrp row. The
                    ' inner subquery ties that ccmpoagrp row to the detail row's own cdsl id.
                    strsql = "select * from cdslholder where cdslholder_accountholder_id Not in (select ccmpoagrpdetail_accountholder_id from ccmpoagrpdetail where 1=1 "
                    strsql += " and ccmpoagrpdetail_uoccmsetup_cdsl_id in (select ccmpoagrp_uoccmsetup_cdsl_id from ccmpoagrp where ccmpoagrpdetail_uoccmsetup_cdsl_id = ccmpoagrp_uoccmsetup_cdsl_id))"
                    strsql += " and cdslholder_familycode is not null"
                    strsql += " and cdslholder_branchcode is not null"


                    ' In test mode a value from Rnd is appended as a trailing SQL comment. The
                    ' text is logged before and after encryption with gblEncryptkey, and the
                    ' encrypted text is sent with gblTestMode to GetDetailsdata.
                    If mdlGeneral.gblTestMode = "Y" Then
                        mdlGeneral.gblsqlenc = Rnd()
                        strsql += vbCrLf & " --" & mdlGeneral.gblsqlenc
                        Logger.WriteLog(LogCategory.Command, "ValidatedB strsql -->" & strsql)
                        strsql = CommonCryptoEngine.EncryptSql(strsql, mdlGeneral.gblEncryptkey)
                        Logger.WriteLog(LogCategory.Command, "ValidatedA strsql -->" & strsql)

                    End If

                    dttable = mdlDataAccess.GetDetailsdata(strsql, mdlGeneral.gblConnString, mdlGeneral.gblTimeOut, mdlGeneral.gblEncryptkeys(0), errormsg, mdlGeneral.gblTestMode)

                    grConcdslmasterpoa.DataSource = dttable.DefaultView

                    dttable = Nothing

                ElseIf grvwcdslmasterpoa.RowCount > 0 Then
                    ' Cells are trimmed before the test. With id P1 and POA id cells "P1", "" and
                    ' " ", the second and third become P1.
                    For A = 0 To grvwcdslmasterpoa.RowCount - 1
                        If grvwcdslmasterpoa.GetRowCellValue(A, mdlGeneral.clmccmpoaid).ToString.Trim = "" Then
                            grvwcdslmasterpoa.SetRowCellValue(A, mdlGeneral.clmccmpoaid, sender.Text)
                        End If
                    Next

                End If

                ' Both repository lookups are set up with the same field names after the grid
                ' contents have changed.
                Call frmmain.SetRepoGridLookupEdit(mdlGeneral.repocdslmasterpoaaccountholdercode, "accountholder_code", "accountholder_desc", "")
                Call frmmain.SetRepoGridLookupEdit(mdlGeneral.repocdslmasterpoarefno, "accountholder_code", "accountholder_desc", "")

                ' Runs only when gbledit is "N". Rows are stamped from the top with today's date
                ' as dd-MMM-yyyy text, and stamping stops at the first row whose status code is
                ' Nothing or DBNull. With status codes A, B, DBNull, C only the first two rows are
                ' stamped.
                If mdlGeneral.gbledit = "N" Then
                    If grvwcdslmasterpoa.RowCount > 0 Then
                        For A = 0 To grvwcdslmasterpoa.RowCount - 1
                            If grvwcdslmasterpoa.GetRowCellValue(A, mdlGeneral.clmstatuscode) Is Nothing Then
                                Exit For
                            ElseIf IsDBNull(grvwcdslmasterpoa.GetRowCellValue(A, mdlGeneral.clmstatuscode)) Then
                                Exit For
                            Else
                                grvwcdslmasterpoa.SetRowCellValue(A, mdlGeneral.clmstatusby, Format(Now, "dd-MMM-yyyy"))
                                grvwcdslmasterpoa.SetRowCellValue(A, mdlGeneral.clmstatusdate, Format(Now, "dd-MMM-yyyy"))
                            End If

                        Next
                    End If
                End If
            End If

            ' Runs after the branch above whatever the id was. With a non-empty id this repeats
            ' the field locking, and the RowCount check below then sees rows already loaded and
            ' skips the second query.
            If mdlGeneral.gbltransactiontype(16) = mdlGeneral.transsetuppoagrp Then

                grpcdslpoadetails.Enabled = True

                ctxtcdslsetuppoaid.Text = sender.Text

                ddpcdslpoaeffectivefrom.Enabled = False
                ddpcdslpoasetupdate.Enabled = False
                ddpcdslpoaeffectiveupto.Enabled = False
                ctxtcdslsetuppoaid.Enabled = False
                ctxtcdslpoagpabpaflag.Enabled = False
                ctxtcdslpoaoremarks.Enabled = False
                ctxtcdslpoaoperatoracflag.Enabled = False

                grvwcdslmasterpoa.OptionsBehavior.Editable = True
                grvwcdslholder.OptionsBehavior.Editable = False

                ' Convert.ToString turns Nothing and DBNull into "", so an empty first holder row
                ' triggers the load.
                If Convert.ToString(grvwcdslholder.GetRowCellValue(0, mdlGeneral.clmsetupid2)).Trim = "" Then

                    ' Loads every cdslholder row, with the account holder id also exposed as
                    ' clmsetupid2. Unlike the POA loads, it passes Nothing as the last argument
                    ' and the SQL text is not encrypted.
                    dttable = mdlDataAccess.GetDetailsdata("select cdslholder_accountholder_id as clmsetupid2,cdslholder_accountholder_id,cdslholder_branchcode,cdslholder_accountholder_desc,cdslholder_refcode,cdslholder_accountgroupcode from cdslholder", mdlGeneral.gblConnString, mdlGeneral.gblTimeOut, mdlGeneral.gblEncryptkeys(0), errormsg, Nothing)

                    grConcdslholder.DataSource = dttable.DefaultView

                    ' After binding, the first row's setup id is set to 1 and its holder code to
                    ' the trimmed frmmain.ctxtfhname text, replacing the values loaded for that
                    ' row.
                    grvwcdslholder.SetRowCellValue(0, mdlGeneral.clmsetupid2, 1)
                    grvwcdslholder.SetRowCellValue(0, mdlGeneral.clmholdercode, frmmain.ctxtfhname.Text.Trim)
                    dttable = Nothing

                End If

                If grvwcdslmasterpoa.RowCount = 0 Then
                    strsql = "select * from cdslholder where cdslholder_accountholder_id Not in (select ccmpoagrpdetail_accountholder_id from ccmpoagrpdetail where 1=1 "
                    ' Unlike the earlier query, this subquery takes every ccmpoagrp cdsl id
                    ' without tying it to the detail row.
                    strsql += " and ccmpoagrpdetail_uoccmsetup_cdsl_id in (select ccmpoagrp_uoccmsetup_cdsl_id from ccmpoagrp))"
                    strsql += " and cdslholder_familycode is not null"
                    strsql += " and cdslholder_branchcode is not null"


                    If mdlGeneral.gblTestMode = "Y" Then
                        mdlGeneral.gblsqlenc = Rnd()
                        strsql += vbCrLf & " --" & mdlGeneral.gblsqlenc
                        Logger.WriteLog(LogCategory.Command, "ValidatedB strsql -->" & strsql)
                        strsql = CommonCryptoEngine.EncryptSql(strsql, mdlGeneral.gblEncryptkey)
                        Logger.WriteLog(LogCategory.Command, "ValidatedA strsql -->" & strsql)

                    End If

                    dttable = mdlDataAccess.GetDetailsdata(strsql, mdlGeneral.gblConnString, mdlGeneral.gblTimeOut, mdlGeneral.gblEncryptkeys(0), errormsg, mdlGeneral.gblTestMode)

                    grConcdslmasterpoa.DataSource = dttable.DefaultView

                    dttable = Nothing
                End If
                Call frmmain.SetRepoGridLookupEdit(mdlGeneral.repocdslmasterpoaaccountholdercode, "accountholder_code", "accountholder_desc", "")

                ' Same stamping loop as above, but here it runs whatever gbledit is.
                With grvwcdslmasterpoa
                    If .RowCount > 0 Then
                        For A = 0 To .RowCount - 1

                            If (.GetRowCellValue(A, mdlGeneral.clmstatuscode) Is Nothing) Then
                                Exit For
                            ElseIf IsDBNull(.GetRowCellValue(A, mdlGeneral.clmstatuscode)) Then
                                Exit For
                            Else
                                .SetRowCellValue(A, mdlGeneral.clmstatusby, Format(Now, "dd-MMM-yyyy"))
                                .SetRowCellValue(A, mdlGeneral.clmstatusdate, Format(Now, "dd-MMM-yyyy"))
                            End If

                        Next
                    End If
                End With

            End If

        Catch ex As Exception
            Call mdlGeneral.CreateLog(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Setting e.Cancel keeps focus in the branch code box until the duplicate check passes. An
    ''' exception leaves Cancel false, so focus moves on.
    ''' </summary>
    Private Sub ctxtcdslbranchcode_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles ctxtcdslbranchcode.Validating

        Try
            If frmmain.gblcdscloseuocode = "" Then
                Exit Sub
            End If

            If Not frmmain.ValidateEntry(mdlGeneral.ValidationsEnumcdsl.duplicate, "", "", "", "") Then
                e.Cancel = True
            End If
        Catch ex As Exception
            Call mdlGeneral.CreateLog(ex, Nothing)
        End Try

    End Sub


    ''' <summary>
    ''' The check is skipped while branch code is blank. On failure it sends focus back to branch
    ''' code rather than cancelling, so the family code value itself is accepted.
    ''' </summary>
    Private Sub ctxtcdslfamilycode_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles ctxtcdslfamilycode.Validating

        Try
            If frmmain.gblcdscloseuocode = "" Then
                Exit Sub
            End If

            If ctxtcdslbranchcode.Text.Trim = "" Then
                Exit Sub
            End If

            If Not frmmain.ValidateEntry(mdlGeneral.ValidationsEnumcdsl.duplicatebranchcodeaction, "", "", "", "") Then
                ctxtcdslbranchcode.Focus()
            End If
        Catch ex As Exception
            Call mdlGeneral.CreateLog(ex, Nothing)
        End Try

    End Sub

    ''' <summary>
    ''' These two guards sit outside the Try, so only the ValidateEntry call is covered by the
    ''' logging. An empty MICR passes unchecked; otherwise a failed check on the trimmed text
    ''' cancels and keeps focus here.
    ''' </summary>
    Private Sub ctxtcdsldivibankmicr_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles ctxtcdsldivibankmicr.Validating

        If frmmain.gblcdscloseuocode = "" Then
            Exit Sub
        End If

        If sender.Text = "" Then
            Exit Sub
        End If

        Try
            If Not frmmain.ValidateEntry(mdlGeneral.ValidationsEnumcdsl.micr, ctxtcdsldivibankmicr.Text.Trim, "", "", "") Then
                e.Cancel = True
            End If

        Catch ex As Exception
            Call mdlGeneral.CreateLog(ex, Nothing)
        End Try

    End Sub


    ''' <summary>
    ''' Works on the focused row whenever the focused column changes, and only when that row's fee
    ''' cell is not DBNull.
    ''' </summary>
    Private Sub grvwcdslfeesdetails_FocusedColumnChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.FocusedColumnChangedEventArgs) Handles grvwcdslfeesdetails.FocusedColumnChanged

        Dim rowHandle As Integer
        Dim sdate As DateTime
        Try

            If frmmain.gblcdscloseuocode = "" Then
                Exit Sub
            End If

            rowHandle = grvwcdslfeesdetails.FocusedRowHandle

            With grvwcdslfeesdetails
                If Not IsDBNull(.GetRowCellValue(rowHandle, mdlGeneral.clmccmfees)) Then
                    If IsDBNull(.GetRowCellValue(rowHandle, mdlGeneral.clmccmcurrentfromdate)) Then
                        ' The previous row's to-date is compared with futureyear as text, not as a
                        ' date. The grid is made editable only on this path.
                        If .IsValidRowHandle(rowHandle - 1) AndAlso .GetRowCellValue(rowHandle - 1, mdlGeneral.clmccmcurrenttodate).ToString < mdlGeneral.futureyear Then

                            .OptionsBehavior.Editable = True
                            ' The cell value is converted implicitly to DateTime, so text that
                            ' will not convert throws and is logged.
                            sdate = .GetRowCellValue(rowHandle - 1, mdlGeneral.clmccmcurrenttodate)
                            sdate = sdate.AddDays(1)
                            ' The new from-date is the previous to-date plus one day, so a period
                            ' ending on the 31st is followed by one starting on the 1st. Only the
                            ' current-culture short date text is stored.
                            .SetRowCellValue(rowHandle, mdlGeneral.clmccmcurrentfromdate, sdate.ToShortDateString)

                        End If
                    End If

                    ' An empty to-date gets futureyear and its text column gets "Nothing in effect
                    ' .....". Because futureyear is not less than itself, such a row never seeds
                    ' the next row's from-date in the test above.
                    If IsDBNull(.GetRowCellValue(rowHandle, mdlGeneral.clmccmcurrenttodate)) Then
                        .SetRowCellValue(rowHandle, mdlGeneral.clmccmcurrenttodate, mdlGeneral.futureyear)
                        .SetRowCellValue(rowHandle, mdlGeneral.clmccmcurrenttodatec, "Nothing in effect .....")
                    End If

                    ' Closes the active in-place editor and then validates, so a value being typed
                    ' is posted along with the values set above.
                    .CloseEditor()
                    .ValidateEditor()

                End If
            End With

        Catch ex As Exception
            Call mdlGeneral.CreateLog(ex, Nothing)
        End Try

    End Sub

End Class
