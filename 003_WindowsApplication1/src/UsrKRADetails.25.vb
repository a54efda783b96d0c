' Event handlers on the KRA details control keep dependent fields in step as the user leaves or
' changes editors: the PAN exemption choice drives the PAN ID editor, first-holder IPV entries are
' mirrored to the second and third holder when rectypmodify(16) equals DONE, and the political
' connection choice toggles checkboxes on the LD details control reached through gloUsrKRA. In add
' mode (createmodify = ADD), nationality and place of birth are copied into the FATCA control.
' Five account-holder-type lookups fill their lists when their handles are created. Option Compare
' Text makes every string comparison below case-insensitive.
Option Compare Text

Imports System.ComponentModel
Imports CCMService.Common
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls

Partial Public Class UsrKRADetails
    Inherits DevExpress.XtraEditors.XtraUserControl

#Region " Code that Runs After HandleCreated "

#Region "PAN"
    Private Sub lefhkrapanexempted_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles lefhkrapanexempted.Validated
        Try
            ' Nothing happens until gloUsrKRA has an sname.
            If gloUsrKRA.sname = "" Then Exit Sub
            If lefhkrapanexempted.EditValue = ADD Then
                lefhkrapanID.Enabled = True
                lefhkrapanID.Focus()
            Else
                ' When rectypmodify(16) is DONE, the PAN ID editor keeps its current value and
                ' enabled state even though the exemption is not ADD.
                If rectypmodify(16) <> DONE Then
                    ' EditValue and Text are both set so the lookup shows "NA" whether or not "NA"
                    ' is one of its list values.
                    lefhkrapanID.EditValue = "NA"
                    lefhkrapanID.Text = "NA"
                    lefhkrapanID.Enabled = False
                End If
            End If
        Catch ex As Exception
            WriteErrorLog(ex, Nothing)
        End Try
    End Sub
#End Region

#Region "Intermediary Promoter/Director/Whole time Director/Authorized Per"
    Private Sub ctxtfhkraIPVDesignation_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ctxtfhkraIPVDesignation.Validating
        ' Mirroring happens only when rectypmodify(16) is DONE; otherwise the second and third
        ' holder fields are left for separate entry.
        If rectypmodify(16) = DONE Then
            ctxtshkraIPVDesignation.Text = Me.ctxtfhkraIPVDesignation.Text
            ctxtthkraIPVDesignation.Text = Me.ctxtfhkraIPVDesignation.Text
        End If
    End Sub

    Private Sub ctxtfhkraIPVOrgname_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ctxtfhkraIPVOrgname.Validating
        If rectypmodify(16) = DONE Then
            ctxtshkraIPVOrgname.Text = Me.ctxtfhkraIPVOrgname.Text
            ctxtthkraIPVOrgname.Text = Me.ctxtfhkraIPVOrgname.Text
        End If
    End Sub

    Private Sub ctxtfhkraIPVPersonname_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ctxtfhkraIPVPersonname.Validating
        If rectypmodify(16) = DONE Then
            ctxtshkraIPVPersonname.Text = Me.ctxtfhkraIPVPersonname.Text
            ctxtthkraIPVPersonname.Text = Me.ctxtfhkraIPVPersonname.Text
        End If
    End Sub
#End Region

#Region "Politically Exposed Person"
    Private Sub lefhkrapoliticalconn_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lefhkrapoliticalconn.EditValueChanged
        ' Any other text, including an empty choice, enables both checkboxes.
        If lefhkrapoliticalconn.Text = "Not a politically exposed person" Then
            gloUsrKRA.loUsrLDDetails.chkldpoliticalexposdperson.Enabled = False
            gloUsrKRA.loUsrLDDetails.chkldpoliticalreln.Enabled = False
        Else
            gloUsrKRA.loUsrLDDetails.chkldpoliticalexposdperson.Enabled = True
            gloUsrKRA.loUsrLDDetails.chkldpoliticalreln.Enabled = True
        End If
    End Sub
#End Region

#Region "Nationality Tab"
    Private Sub lethkraothernationality_Validated(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles lefhkraothernationality.Validated, leshkraothernationality.Validated, lethkraothernationality.Validated
        Try
            If createmodify = ADD Then
                ' sender is typed Object, so .Name is resolved at run time. The first-holder
                ' editor also raises this handler but matches neither branch, so nothing is copied
                ' for it.
                If sender.Name = "leshkraothernationality" Then
                    ' The other nationality is copied only when this holder's own nationality is
                    ' INDIAN; Text is upper-cased so the FATCA editor displays it in capitals.
                    If UCase(leshkranationality.Text) = "INDIAN" Then
                        gloUsrKRA.loUsrFATCADet.lefatcaSHNationality.EditValue = leshkraothernationality.EditValue
                        gloUsrKRA.loUsrFATCADet.lefatcaSHNationality.Text = UCase(leshkraothernationality.Text)
                    End If
                ElseIf sender.Name = "lethkraothernationality" Then
                    If UCase(lethkranationality.Text) = "INDIAN" Then
                        gloUsrKRA.loUsrFATCADet.lefatcaTHNationality.EditValue = lethkraothernationality.EditValue
                        gloUsrKRA.loUsrFATCADet.lefatcaTHNationality.Text = UCase(lethkraothernationality.Text)
                    End If
                End If
            End If
        Catch ex As Exception
            WriteErrorLog(ex, Nothing)
        End Try
    End Sub

#End Region

#Region "Place of Birth"

    Private Sub ctxtkra3PlaceofBirth_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
        ctxtkra1PlaceofBirth.Validated, ctxtkra3PlaceofBirth.Validated, ctxtkra2PlaceofBirth.Validated
        ' In modify mode, the FATCA place-of-birth fields keep whatever they already hold.
        If createmodify = ADD Then
            If sender.Name = "ctxtkra1PlaceofBirth" Then
                gloUsrKRA.loUsrFATCADet.ctxtFatcaPlaceofBirth.Text =
                    sender.Text
            End If
            If sender.Name = "ctxtkra2PlaceofBirth" Then
                gloUsrKRA.loUsrFATCADet.ctxtFatcaSHPlaceofBirth.Text =
                    sender.Text
            End If
            If sender.Name = "ctxtkra3PlaceofBirth" Then
                gloUsrKRA.loUsrFATCADet.ctxtFatcaTHPlaceofBirth.Text =
                     sender.Text
            End If
        End If
    End Sub

#End Region

#Region "Fillinng reletd fields"
    Private Sub lefhkraoccupation_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles lefhkraoccupation.Validating
        ' A different occupation clears the free-text field but leaves its Enabled state
        ' unchanged.
        If lefhkraoccupation.Text = "OTHERS(SPECIFY)" Then
            ctxtfhkraoccupationother.Enabled = True
        Else
            ctxtfhkraoccupationother.Text = ""
        End If
    End Sub
#End Region
    ''' <summary>
    ''' This one handler serves five lookup editors, and sender is late-bound so each gets its own
    ''' list.
    ''' </summary>
    Private Sub leAcHolderType_HandleCreated(ByVal sender As Object, ByVal e As EventArgs) _
        Handles leAcHolderType.HandleCreated,
                leshAcHolderType.HandleCreated,
                lethAcHolderType.HandleCreated,
                leckpoaAcHolderType.HandleCreated,
                leckgurAcHolderType.HandleCreated
        Dim lstr_parentWhereClause As String = ""
        Dim lstr_DataModified As String = ""

        Try
            With sender
                ' Checking DataSource means a recreated handle neither fetches again nor adds the
                ' two columns a second time.
                If .Properties.DataSource Is Nothing Then
                    lstr_parentWhereClause = lstr_parentWhereClause & " WHERE"
                    ' In user mode 1, a random number from Rnd is appended as a SQL comment and
                    ' kept in the global gstr_RandomNo, the clause is logged before encryption,
                    ' and only the encrypted text is sent to FetchData.
                    If gcnt_userMode = 1 Then
                        gstr_RandomNo = CStr(Rnd())
                        lstr_parentWhereClause = lstr_parentWhereClause & " --" & gstr_RandomNo
                        Logger.WriteLog(LogCategory.Debug, "Query : " & lstr_parentWhereClause)
                        lstr_parentWhereClause = CommonCryptoEngine.EncryptSql(lstr_parentWhereClause, "YOUR_SQL_CRYPTO_KEY")
                    End If
                    ' The editor binds to the DefaultView of the returned table, so the table must
                    ' expose CODE and DESCRIPTION columns.
                    .Properties.DataSource = DataLayer.FetchData(lstr_parentWhereClause, gstr_DBServer, gstr_DBUser, garr_DBDetails(0), lstr_DataModified, gcnt_userMode).DefaultView
                    .Properties.Columns.Add(New LookUpColumnInfo("CODE", 10, "Code"))
                    .Properties.Columns.Add(New LookUpColumnInfo("DESCRIPTION", 10, "Description"))
                    .Properties.ValueMember = "CODE"
                    .Properties.DisplayMember = "DESCRIPTION"
                    .Properties.ShowHeader = False
                    .Properties.SearchMode = SearchMode.AutoComplete
                    ' Columns(0) is the CODE column because it was added first, so the list shows
                    ' only descriptions while EditValue stores the code.
                    .Properties.Columns(0).Visible = False
                End If
            End With
        Catch ex As Exception
            WriteErrorLog(ex, Nothing)
        End Try
    End Sub
#End Region

End Class
