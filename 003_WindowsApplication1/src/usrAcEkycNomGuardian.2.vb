' Fills seven DevExpress lookup editors when the control loads, then hands the whole control to a
' form's LD_ReadOnly_ekyc routine. Each lookup follows the same steps: it is filled only while its
' DataSource is still Nothing, its rows come from an oData getter, and that query runs between two
' checkconnection calls on either frmEKYCVerification or frmREKYCdetails, chosen by isagent. The
' editors are then set so that no popup opens and the user picks a value by typing. One DataTable
' variable is reused for every fetch and is reset between blocks.
Imports System.Windows.Forms
Imports DevExpress.XtraEditors.Repository
Imports System.Net.WebRequestMethods
Imports DevExpress.XtraEditors
Partial Public Class usrAcEkycNomGuardian
    Inherits DevExpress.XtraEditors.XtraUserControl

    ''' <summary>
    ''' Every lookup query in the Load handler goes through this one instance, whichever form's
    ''' oCCMcon connection isagent selects.
    ''' </summary>
    Dim oData As newekyc.newekycdata

    ''' <summary>
    ''' Each of the seven blocks runs only when its editor has no DataSource yet. LD_ReadOnly_ekyc
    ''' runs last, on every load, even when no lookup needed filling.
    ''' </summary>
    Private Sub usrAcEkycNomGuardian_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim dt As New DataTable

        ' Columns.Add appends without clearing. Without this guard, a second load would requery
        ' and add duplicate columns to the editor.
        If leNomRelationship.Properties.DataSource Is Nothing Then
            With leNomRelationship
                ' When isagent is False, frmEKYCVerification's connection and oCCMcon are used;
                ' otherwise frmREKYCdetails's are. checkconnection(True) comes before the getter
                ' and checkconnection(False) after it, so the query always runs between the two
                ' calls.
                If Not isagent Then
                    frmEKYCVerification.checkconnection(True, "")
                    ' The empty second argument lets that parameter take its declared default,
                    ' while True is passed as the third.
                    dt = oData.getNomineeRelationcode(frmEKYCVerification.oCCMcon, , True)
                    frmEKYCVerification.checkconnection(False, "")
                Else
                    frmREKYCdetails.checkconnection(True, "")
                    dt = oData.getNomineeRelationcode(frmREKYCdetails.oCCMcon, , True)
                    frmREKYCdetails.checkconnection(False, "")
                End If


                .Properties.DataSource = dt
                .Properties.ShowPopupShadow = False
                .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                ' With ShowDropDown set to Never and the text box hidden, the popup never opens by
                ' itself. AutoComplete search lets typed keys select a row, and Space is the
                ' close-up key.
                .Properties.ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.Never
                .Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)

                ' relationshiptype is added only to be hidden below. DisplayMember and ValueMember
                ' are both relationshipNM, so the editor's EditValue is the same name text the
                ' user sees.
                .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("relationshiptype", 20, "Show"))
                Dim n = .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("relationshipNM", 20, "Relationship"))
                .Properties.DisplayMember = "relationshipNM"
                .Properties.ValueMember = "relationshipNM"

                .Properties.Columns("relationshiptype").Visible = False
                .Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
            End With
        End If
        ' The table reference is cleared before the next block assigns a new query result to it.
        dt = Nothing
        If leNomRsidualFlag.Properties.DataSource Is Nothing Then
            With leNomRsidualFlag
                If Not isagent Then
                    frmEKYCVerification.checkconnection(True, "")
                    dt = oData.getNomineeResidualcode(frmEKYCVerification.oCCMcon, , True)
                    frmEKYCVerification.checkconnection(False, "")
                Else
                    frmREKYCdetails.checkconnection(True, "")
                    dt = oData.getNomineeResidualcode(frmREKYCdetails.oCCMcon, , True)
                    frmREKYCdetails.checkconnection(False, "")
                End If


                .Properties.DataSource = dt
                .Properties.ShowPopupShadow = False
                .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                .Properties.ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.Never
                .Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)

                ' The value and display members differ here. The user sees residualflagname, but
                ' EditValue holds flagname, whose column is hidden. For example, picking a row
                ' whose residualflagname is shown yields that row's flagname as the value.
                Dim n = .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("flagname", 20, "Show"))
                Dim k = .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("residualflagname", 20, "Relationship"))

                .Properties.DisplayMember = "residualflagname"
                .Properties.ValueMember = "flagname"

                .Properties.Columns("flagname").Visible = False
                .Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
            End With

        End If
        dt = Nothing

        If leNomCountry.Properties.DataSource Is Nothing Then
            With leNomCountry
                If Not isagent Then

                    frmEKYCVerification.checkconnection(True, "")
                    ' leNomCountry and leNmGurCountry each call getKRACountrymaster on their own,
                    ' so the country query runs twice on a first load.
                    dt = oData.getKRACountrymaster(frmEKYCVerification.oCCMcon, , True)
                    frmEKYCVerification.checkconnection(False, "")
                Else
                    frmREKYCdetails.checkconnection(True, "")
                    dt = oData.getKRACountrymaster(frmREKYCdetails.oCCMcon, , True)
                    frmREKYCdetails.checkconnection(False, "")

                End If

                .Properties.DataSource = dt
                .Properties.ShowPopupShadow = False
                .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                .Properties.ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.Never
                .Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)
                ' A single visible column is used. COUNTRY_NM serves as both display and value, so
                ' EditValue is the country name text.
                Dim n = .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("COUNTRY_NM", 20, "Relationship"))
                .Properties.DisplayMember = "COUNTRY_NM"
                .Properties.ValueMember = "COUNTRY_NM"

                .Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
            End With
        End If
        dt = Nothing


        If leNmGurCountry.Properties.DataSource Is Nothing Then
            With leNmGurCountry
                If Not isagent Then
                    frmEKYCVerification.checkconnection(True, "")
                    dt = oData.getKRACountrymaster(frmEKYCVerification.oCCMcon, , True)
                    frmEKYCVerification.checkconnection(False, "")
                Else
                    frmREKYCdetails.checkconnection(True, "")
                    dt = oData.getKRACountrymaster(frmREKYCdetails.oCCMcon, , True)
                    frmREKYCdetails.checkconnection(False, "")
                End If


                .Properties.DataSource = dt
                .Properties.ShowPopupShadow = False
                .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                .Properties.ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.Never
                .Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)
                Dim n = .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("COUNTRY_NM", 20, "Relationship"))
                .Properties.DisplayMember = "COUNTRY_NM"
                .Properties.ValueMember = "COUNTRY_NM"

                .Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
            End With
        End If
        dt = Nothing

        If leNomProofID.Properties.DataSource Is Nothing Then
            With leNomProofID
                If Not isagent Then
                    frmEKYCVerification.checkconnection(True, "")

                    ' Unlike the other getters, True is passed here as the second positional
                    ' argument, with no empty slot before it.
                    dt = oData.getNomineeproofdet(frmEKYCVerification.oCCMcon, True)
                    frmEKYCVerification.checkconnection(False, "")
                Else
                    frmREKYCdetails.checkconnection(True, "")

                    dt = oData.getNomineeproofdet(frmREKYCdetails.oCCMcon, True)
                    frmREKYCdetails.checkconnection(False, "")
                End If


                .Properties.DataSource = dt
                .Properties.ShowPopupShadow = False
                .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                .Properties.ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.Never
                .Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)

                ' Only PROOF_NM is added as a column. PROOFCD is still used as the value member,
                ' read from the bound row, so EditValue is the code while the name is shown.
                .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("PROOF_NM", 20, "Relationship"))

                .Properties.DisplayMember = "PROOF_NM"
                .Properties.ValueMember = "PROOFCD"

                .Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
            End With

        End If
        dt = Nothing

        ' This repeats the leNomRelationship setup with its own query. The hidden relationshiptype
        ' column is used, and relationshipNM is both the display member and the value member.
        If leNmGurRelationship.Properties.DataSource Is Nothing Then
            With leNmGurRelationship
                If Not isagent Then
                    frmEKYCVerification.checkconnection(True, "")
                    dt = oData.getNomineeRelationcode(frmEKYCVerification.oCCMcon, , True)
                    frmEKYCVerification.checkconnection(False, "")
                Else
                    frmREKYCdetails.checkconnection(True, "")
                    dt = oData.getNomineeRelationcode(frmREKYCdetails.oCCMcon, , True)
                    frmREKYCdetails.checkconnection(False, "")
                End If


                .Properties.DataSource = dt
                .Properties.ShowPopupShadow = False
                .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                .Properties.ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.Never
                .Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)

                Dim k = .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("relationshiptype", 20, "Show"))
                Dim n = .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("relationshipNM", 20, "Relationship"))
                .Properties.DisplayMember = "relationshipNM"
                .Properties.ValueMember = "relationshipNM"

                .Properties.Columns("relationshiptype").Visible = False
                .Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
            End With
        End If
        dt = Nothing
        ' This repeats the leNomRsidualFlag setup. EditValue becomes flagname while
        ' residualflagname is displayed, and the flagname column is hidden.
        If leNmGurResidualFlag.Properties.DataSource Is Nothing Then
            With leNmGurResidualFlag
                If Not isagent Then
                    frmEKYCVerification.checkconnection(True, "")
                    dt = oData.getNomineeResidualcode(frmEKYCVerification.oCCMcon, , True)
                    frmEKYCVerification.checkconnection(False, "")
                Else
                    frmREKYCdetails.checkconnection(True, "")
                    dt = oData.getNomineeResidualcode(frmREKYCdetails.oCCMcon, , True)
                    frmREKYCdetails.checkconnection(False, "")
                End If


                .Properties.DataSource = dt
                .Properties.ShowPopupShadow = False
                .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                .Properties.ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.Never
                .Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)

                Dim n = .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("flagname", 20, "Show"))
                Dim k = .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("residualflagname", 20, "Relationship"))

                .Properties.DisplayMember = "residualflagname"
                .Properties.ValueMember = "flagname"

                .Properties.Columns("flagname").Visible = False
                .Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
            End With
        End If
        ' This runs only after all seven lookups have had their chance to be filled. The control
        ' is passed with True to the same form whose connection served the queries.
        If isagent Then
            frmREKYCdetails.LD_ReadOnly_ekyc(Me, True)
        Else
            frmEKYCVerification.LD_ReadOnly_ekyc(Me, True)
        End If

    End Sub

    Private Sub chknomineeoptout_CheckedChanged(sender As Object, e As EventArgs) Handles chknomineeoptout.CheckedChanged
    End Sub
End Class
