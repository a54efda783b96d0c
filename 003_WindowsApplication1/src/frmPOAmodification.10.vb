' Looks up and checks a client id for the POA modification form, and reacts when the POA id field
' is validated. When validated, it either clears and locks the POA detail controls or fills the
' holder and master POA grids. Query strings come from objMod.getPOAmodification with a numeric
' mode, and they run through ObjValid.GetRecord or GetRecordSet. The validated handler does
' nothing until clientName is non-empty. Option Compare Text makes string comparisons here ignore
' case, so loginID = "xTemporary" also matches other casings.
Option Compare Text
Imports TORVEDOR
Imports CCMService.Entity
Imports CCMService.Common.ClientInfo
Imports CCMService.Common
Imports DevExpress.XtraEditors
Imports CCMService.Authentication
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid

Partial Public Class frmPOAmodification
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

    ''' <summary>
    ''' Runs a query string built by objMod and returns a status string; an empty result is read as
    ''' no matching record.
    ''' </summary>
    Dim ObjValid As clsValidate
    ''' <summary>
    ''' Only read in this file; an empty value makes ctxtcdslpoaid_Validated return before touching
    ''' any control.
    ''' </summary>
    Dim clientName As String
    ''' <summary>
    ''' Builds every query string used here; the second argument picks the query (3 client check, 4
    ''' holder grid, 5 master POA grid).
    ''' </summary>
    Dim objMod As clsModification

    ''' <summary>
    ''' Only clsValueClass.ValidatingString.vldClient is handled. Any other textStr matches no case,
    ''' so valid keeps its default and the function returns False. A thrown exception also returns
    ''' False.
    ''' </summary>
    Private Function validationCheck(ByVal textStr As String,
                                     Optional ByVal paramvalue As String = "",
                                     Optional ByRef valueId As String = "",
                                     Optional ByVal valueCode As String = "",
                                     Optional ByVal valueDesc As String = "") As Boolean
        Dim valid As Boolean
        Dim loadStr As String = ""
        Dim inputstr As String = ""
        Dim dtClientinfo As DataTable
        Try
            Dim iptstatus As String
            Select Case textStr
                Case clsValueClass.ValidatingString.vldClient
                    ' The query is built from the logged-in user's type and client id, with
                    ' paramvalue as the client id being checked.
                    loadStr = objMod.getPOAmodification(userType, 3, CStr(userclientid),
                                                  paramvalue, "", "", "", "", "", False, userip)
                    iptstatus = ObjValid.GetRecord(loadStr, userip)
                    ' An empty status means the lookup found nothing, so the user is warned and
                    ' the check fails. Any non-empty status counts as valid.
                    If iptstatus = "" Then
                        Dim ieMsg As DialogResult
                        ieMsg = XtraMessageBox.Show("Client id is not valid !", clsValueClass.ValidatingString.ProgramTitleIP)
                        valid = False
                    Else
                        valid = True
                    End If
            End Select
        Catch ex As Exception
            ' The error goes to ErrorFrm and valid stays False.
            ErrorFrm(ex, Nothing)
        End Try
        Return valid
    End Function

    ''' <summary>
    ''' sender is typed Object, so Visible, SetToolTip and EditValue are late-bound and resolve only
    ''' at run time. A sender without these members throws MissingMemberException.
    ''' </summary>
    Private Sub ctxtcdslpoaid_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles ctxtcdslpoaid.MouseHover
        sender.Visible = True
        sender.SetToolTip = sender.EditValue
    End Sub

    ''' <summary>
    ''' Runs after the POA id editor loses focus. An empty id resets the detail panel. A filled id
    ''' prepares the holder grid (mode 4) and the master POA grid (mode 5).
    ''' </summary>
    Private Sub ctxtcdslpoaid_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles ctxtcdslpoaid.Validated
        Dim dtClientinfo As DataTable
        Dim loadStr As String = ""
        Dim msgstr As String = ""
        Try
            Dim i As Integer
                ' Returns here before the formOpType(16) block as well, so nothing below runs
                ' without a client name.
                If clientName = "" Then
                    Exit Sub
                Else
                    ' Empty POA id: the detail fields are blanked and disabled, the master grid is
                    ' unbound, and the holder grid is made read-only.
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
                        grConcdslmasterpoa.DataSource = Nothing
                        grvwcdslmasterpoa.OptionsBehavior.Editable = False
                        grConcdslholder.Enabled = True
                        grvwcdslholder.OptionsBehavior.Editable = False
                    Else
                        ' Filled POA id: the id is copied into the setup field. The detail editors
                        ' stay disabled, and only the master grid becomes editable.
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
                        ' A bound holder grid is reloaded only when its first row has a blank
                        ' Client Id. An unbound grid is always loaded. Either load puts
                        ' holderdefaultClientid into row 0.
                        If grvwcdslholder.DataSource IsNot Nothing Then
                            If grvwcdslholder.GetRowCellValue(0, "Client Id").ToString().Trim() = "" Then
                                loadStr = objMod.getPOAmodification(userType, 4, "", "", "", "", "", "", "", False, userip)
                                dtClientinfo = GetRecordSet(loadStr, MasterTable, DefaultView, inString(0), msgstr, userip)
                                grConcdslholder.DataSource = dtClientinfo.DefaultView
                                grvwcdslholder.SetRowCellValue(0, "Client Id", holderdefaultClientid)
                            End If
                        Else
                            loadStr = objMod.getPOAmodification(userType, 4, "", "", "", "", "", "", "", False, userip)
                            dtClientinfo = GetRecordSet(loadStr, MasterTable, DefaultView, inString(0), msgstr, userip)
                            grConcdslholder.DataSource = dtClientinfo.DefaultView
                            grvwcdslholder.SetRowCellValue(0, "Client Id", holderdefaultClientid)
                        End If
                        ' Set after either path, so row 0 always shows the current client name
                        ' even when no reload happened.
                        grvwcdslholder.SetRowCellValue(0, "Name Of Holder", ctxtClientName.Text.Trim())
                        dtClientinfo = Nothing
                        ' An empty master grid gets rows from query mode 5. Otherwise every
                        ' existing row's Title Id becomes the typed id; with 3 rows, rows 0, 1 and
                        ' 2 are updated. Freshly loaded rows are not stamped in this pass.
                        If grvwcdslmasterpoa.RowCount = 0 Then
                            loadStr = objMod.getPOAmodification(userType, 5, "", "", "", "", "", "", "", False, userip)
                            dtClientinfo = GetRecordSet(loadStr, MasterTable, DefaultView, inString(0), msgstr, userip)
                            grConcdslmasterpoa.DataSource = dtClientinfo.DefaultView
                            dtClientinfo = Nothing
                        Else
                            If grvwcdslmasterpoa.RowCount > 0 Then
                                For i = 0 To grvwcdslmasterpoa.RowCount - 1
                                    grvwcdslmasterpoa.SetRowCellValue(i, "Title Id", sender.Text)
                                Next i
                            End If
                        End If
                        ' Sets up grid lookup repositories for status2 and then status3, passing
                        ' the same display member and method arguments to both.
                        Dim repostatus, vdisplayment, vdispmeth As String
                        repostatus = "status2"
                        vdisplayment = "stsdesc"
                        vdispmeth = "section"
                        SetRepoGridLookupEdit(repostatus, vdisplayment, vdispmeth)

                        repostatus = "status3"
                        vdisplayment = "stsdesc"
                        vdispmeth = "section"
                        SetRepoGridLookupEdit(repostatus, vdisplayment, vdispmeth)

                        ''Condition applies only for temporary maker
                        If loginID = "xTemporary" Then
                            If grvwcdslmasterpoa.RowCount > 0 Then
                                For i = 0 To grvwcdslmasterpoa.RowCount - 1
                                    If grvwcdslmasterpoa.GetRowCellValue(i, "gpa_bpa_roleflag") Is Nothing Then
                                        Exit For
                                    ElseIf IsDBNull(grvwcdslmasterpoa.GetRowCellValue(i, "gpa_bpa_roleflag")) = True Then
                                        Exit For
                                    Else
                                        grvwcdslmasterpoa.SetRowCellValue(i, "effectiveuptodate", Format(Now, "yyyy-MM-dd"))
                                        grvwcdslmasterpoa.SetRowCellValue(i, "power_status1", Format(Now, "yyyy-MM-dd"))
                                    End If
                                Next i
                            End If
                        End If
                    End If
                End If
            ' Runs after either branch above, including the empty-id reset, so it can re-enable
            ' the group and copy an empty sender.Text. Here the holder reload checks row 0 without
            ' testing DataSource first. The holder name is set only when a reload happens.
            If formOpType(16) = clsValueClass.defaultFunctionType Then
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
                If grvwcdslholder.GetRowCellValue(0, "Client Id").ToString().Trim() = "" Then
                    loadStr = objMod.getPOAmodification(userType, 4, "", "", "", "", "", "", "", False, userip)
                    dtClientinfo = GetRecordSet(loadStr, MasterTable, DefaultView, inString(0), msgstr, userip)
                    grConcdslholder.DataSource = dtClientinfo.DefaultView
                    grvwcdslholder.SetRowCellValue(0, "Client Id", holderdefaultClientid)
                    grvwcdslholder.SetRowCellValue(0, "Name Of Holder", ctxtClientName.Text.Trim())
                    dtClientinfo = Nothing
                End If
                ' Loads master rows only when the grid is empty; Title Id is not stamped in this
                ' block.
                If grvwcdslmasterpoa.RowCount = 0 Then
                    loadStr = objMod.getPOAmodification(userType, 5, "", "", "", "", "", "", "", False, userip)
                    dtClientinfo = GetRecordSet(loadStr, MasterTable, DefaultView, inString(0), msgstr, userip)
                    grConcdslmasterpoa.DataSource = dtClientinfo.DefaultView
                    dtClientinfo = Nothing
                End If
                Dim repostatus, vdisplayment, vdispmeth As String
                repostatus = "status2"
                vdisplayment = "stsdesc"
                vdispmeth = "section"
                SetRepoGridLookupEdit(repostatus, vdisplayment, vdispmeth)

                repostatus = "status3"
                vdisplayment = "stsdesc"
                vdispmeth = "section"
                SetRepoGridLookupEdit(repostatus, vdisplayment, vdispmeth)
                ' Same early-stopping date loop as above, but it applies to every login, not only
                ' the temporary one.
                With grvwcdslmasterpoa
                    If .RowCount > 0 Then
                        For index As Integer = 0 To .RowCount - 1
                            If .GetRowCellValue(index, "gpa_bpa_roleflag") Is Nothing Then
                                Exit For
                            ElseIf IsDBNull(.GetRowCellValue(index, "gpa_bpa_roleflag")) = True Then
                                Exit For
                            Else
                                .SetRowCellValue(index, "effectiveuptodate", Format(Now, "yyyy-MM-dd"))
                                .SetRowCellValue(index, "power_status1", Format(Now, "yyyy-MM-dd"))
                            End If
                        Next index
                    End If
                End With
            End If
        Catch ex As Exception
            ' Controls changed before a failure keep their new state; the exception is only passed
            ' to ErrorFrm.
            ErrorFrm(ex, Nothing)
        End Try
    End Sub
End Class
