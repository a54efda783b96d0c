' Fills two DevExpress lookup editors with rows from a database query the first time each editor's
' window handle is created, and checks the PAN box when it loses focus. Both handlers build a
' query string through objclsLdMasterdetails and turn it into a bound view with
' CommonUtil.BSXtraCreation. objclsLdMasterdetails must be assigned before the handles are
' created; otherwise the call fails and the error goes to modGlobal.CheckFormState. Option Compare
' Text makes string comparisons in this file case-insensitive.
Option Compare Text
Imports TORVEDOR.clsLdmasterdetails
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.Data.Mask

Partial Public Class frmLDBranchmaster
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

    ''' <summary>
    ''' Builds the query text for both lookups, so it has to be set before either editor's handle
    ''' exists.
    ''' </summary>
    Private objclsLdMasterdetails As TORVEDOR.clsLdmasterdetails

    Private Delegate Sub SafeCallDelegate1()
    Private Delegate Sub SafeCallDelegate2()
    Private Delegate Sub SafeCallDelegate3()
    Private Delegate Sub SafeCallDelegate4()
    Private Delegate Sub SafeCallDelegate5()
    Private Delegate Sub SafeCallDelegate6()
    Private Delegate Sub SafeCallDelegate7()
    Private Delegate Sub SafeCallDelegate8()
    Private Delegate Sub SafeCallDelegate9()

    ''' <summary>
    ''' sender is typed as Object, so its Properties are resolved at run time and the control must
    ''' expose a DevExpress Properties object.
    ''' </summary>
    Private Sub lkpostatecity_HandleCreated(ByVal sender As Object, ByVal e As System.EventArgs) Handles leState.HandleCreated

        Dim lQuery As String = ""
        Dim err As String = ""

        Try

            ' Leaves the existing binding alone if the handle is created again, so columns are not
            ' added a second time.
            If Not sender.Properties.DataSource Is Nothing Then Exit Sub

            lQuery = objclsLdMasterdetails.getLDStatecitycountry(modGlobal.customer_code, 3, modGlobal.customername)
            With sender
                .Properties.DataSource = CommonUtil.BSXtraCreation(lQuery, modGlobal.dbConnection, modGlobal.dbUser, modGlobal.dbServers(0), err, modGlobal.customername).DefaultView
                .Properties.AutoComplete = False
                .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                .Properties.ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.Never
                .Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)
                .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Statecitycountry", 20, "Statecitycountry"))
                .Properties.DisplayMember = "Statecitycountry"
                ' Display and value use the same column, so EditValue holds the shown text itself.
                .Properties.ValueMember = "Statecitycountry"
                .Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
            End With


        Catch ex As Exception
            ' Any failure in building the query or binding is passed to CheckFormState together
            ' with this form.
            modGlobal.CheckFormState(ex, Me)
        End Try

    End Sub


    Private Sub lebranchkotak_HandleCreated(ByVal sender As Object, ByVal e As System.EventArgs) Handles lebranchkotak.HandleCreated
        Try
            Dim lQuery As String = ""
            Dim err As String = ""

            ' The same one-time guard as the state lookup applies here.
            If Not lebranchkotak.Properties.DataSource Is Nothing Then Exit Sub

            lQuery = objclsLdMasterdetails.getLDBranchMaster(modGlobal.customer_code, 1, "", "Kotak", "", "", modGlobal.customername)

            With lebranchkotak.Properties
                .DataSource = CommonUtil.BSXtraCreation(lQuery, modGlobal.dbConnection, modGlobal.dbUser, modGlobal.dbServers(0), err, modGlobal.customername).DefaultView
                .SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                .ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.Never
                .ShowPopupShadow = False ' to remove default box shadow when blank rows show
                ' Binds the Branch field and shows it under the header "Kotak".
                .Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Branch", 20, "Kotak"))
                .CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)
                .DisplayMember = "Branch"
                .ValueMember = "Branch"
            End With

        Catch ex As Exception
            modGlobal.CheckFormState(ex, Me)
        End Try
    End Sub


    ''' <summary>
    ''' An empty value or "N" turns PAN checking off; because of Option Compare Text, "n" does too.
    ''' </summary>
    Dim Panno As String
    Private Sub ctxtPanNo_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ctxtPanNo.Validating
        If Panno = "" Or Panno = "N" Then Exit Sub
        Dim comcho As New LDcommonFunctions
        If ctxtPanNo.Text <> "" Then
            If Not LDcommonFunctions.LD_PANCheck(ctxtPanNo.Text.Trim()) Then
                XtraMessageBox.Show("Please Enter correct yr PAN Number", "CCM")
                ' Cancelling keeps focus in the box until a PAN passes LD_PANCheck or the box is
                ' cleared.
                e.Cancel = True
                sender.Focus()
                Exit Sub
            Else
                ' Keeps a copy of the last accepted PAN in AccessibleDescription.
                ctxtPanNo.Properties.AccessibleDescription = ctxtPanNo.Text


            End If
        End If
    End Sub



End Class
