' Shows stock inventory in a grid and guards the inventory input controls while a mode is active.
' SQL comes from masterClientSetting.getfrminventory and is run through
' ClassDataAccess.Getdatafill. The pubflag field switches the handlers: the grid editor check and
' the series validation act only when it is non-empty, and the navigator acts only when it is
' empty. Navigation reads rows from dtnav, so dtnav must be filled before the navigator is
' clicked. Option Compare Text makes every = and Select Case string test in this file
' case-insensitive.
Option Compare Text
Imports DevExpress.XtraEditors
Imports TORVEDOR.clsMasterClientsetting

Partial Public Class frmFormInventory
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Only the first column of each row is used, passed as the key to cleartextsinput when the
    ''' navigator lands on that row.
    ''' </summary>
    Dim dtnav As DataTable                  ' fill data to naviagtor
    ''' <summary>
    ''' Empty means no mode is active. When it equals the validationloanstockformv setting value,
    ''' the series-from check runs.
    ''' </summary>
    Dim pubflag As String
    Dim masterClientSetting As TORVEDOR.clsMasterClientsetting

    Private Delegate Sub InvokeHandler1()
    Private Delegate Sub InvokeHandler2()
    Private Delegate Sub InvokeHandler3()
    Private Delegate Sub InvokeHandler4()
    Private Delegate Sub InvokeHandler5()
    Private Delegate Sub InvokeHandler6()
    Private Delegate Sub InvokeHandler7()
    Private Delegate Sub InvokeHandler8()
    Private Delegate Sub InvokeHandler9()


#Region "Load content"
    ''' <summary>
    ''' Date			: May 13, 2013
    ''' Purpose			: View all Inventory Datas F
    ''' </summary>
    Private Sub loadinvcontent()
        Dim strsql As String = ""
        Dim strmsg As String = ""
        ' Query mode 5 is called with both filter arguments empty, unlike mode 2 below, which
        ' passes the typed series.
        strsql = masterClientSetting.getfrminventory(GlobalVariables.user_exist, 5, "", "", securityParam) 'select
        Dim dtinv As DataTable = ClassDataAccess.Getdatafill(strsql, GlobalVariables.globalADO, GlobalVariables.globalCommandType, GlobalVariables.globalDbParams(0), strmsg, securityParam)
        ' The grid binds to the table's DefaultView, which still refers to the table. Clearing the
        ' local variable on the next line therefore does not remove the rows from the grid.
        grconinventory.DataSource = dtinv.DefaultView
        dtinv = Nothing
    End Sub

#End Region

#Region "Functions blocking control"

    ''' <summary>
    ''' Date			: May 13, 2013
    ''' Purpose			: For set 
    ''' IT exsist on IN non existing in inventory
    ''' </summary>
    Private Sub grvwinventory_ShowingEditor(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles grvwinventory.ShowingEditor

        If pubflag = "" Then Exit Sub
        ' The rule applies only when the cell about to be edited is the good-or-bad field.
        If grvwinventory.FocusedColumn.FieldName = GlobalVariables.ClassSetting.SettingValueTable(payoutgoodorbad) Then

            ' Convert.ToString turns a missing cell into "", and Val of "" is 0, so empty cells
            ' count as not good. When the value is not 1, GridColumn5 keeps whatever AllowEdit the
            ' previous check left.
            If Val(Convert.ToString(grvwinventory.GetRowCellValue(grvwinventory.FocusedRowHandle, GlobalVariables.ClassSetting.SettingValueTable(payoutgoodorbad)))) = 1 Then ' if good 

                ' Both conditions must hold: the payout cell is blank after trimming, and the cell
                ' holding the uwid setting field reads "Non-Existing in Inventory", matched
                ' without regard to case.
                If grvwinventory.GetRowCellValue(grvwinventory.FocusedRowHandle, GlobalVariables.ClassSetting.SettingValueTable(payoutinvpayout)).ToString().Trim() = "" And grvwinventory.GetRowCellValue(grvwinventory.FocusedRowHandle, GlobalVariables.ClassSetting.SettingValueTable(payoutinvuwid)).ToString().Trim() = "Non-Existing in Inventory" Then

                    GridColumn5.OptionsColumn.AllowEdit = True


                Else
                    ' Any other row cannot stay marked good. The flag is forced back to 0 and
                    ' GridColumn5 is locked.
                    grvwinventory.SetRowCellValue(grvwinventory.FocusedRowHandle, GlobalVariables.ClassSetting.SettingValueTable(payoutgoodorbad), 0)
                    GridColumn5.OptionsColumn.AllowEdit = False
                End If

            End If

        End If


    End Sub

#End Region

#Region "Lost Focus"


    ''' <summary>
    ''' Date			: December 9, 2013
    ''' Purpose			: FOR VALID FORMFROM AND FORMTO FOR INV
    ''' </summary>
    Private Sub ntxtinvinwformfrom_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ntxtinvinwformfrom.Validating

        If pubflag = "" Then Exit Sub

        Try
            If pubflag = GlobalVariables.ClassSetting.SettingValueTable(validationloanstockformv) Then

                Dim OradataInv As DataTable
                Dim strmsg As String = ""
                Dim strsql As String = ""
                ' sender is typed Object, so Text and Focus are resolved at run time. A blank or
                ' all-space entry skips the lookup entirely.
                If sender.Text.Trim <> "" Then
                    ' Mode 2 looks up the typed series. Any returned row means the series already
                    ' exists in stock.
                    strsql = masterClientSetting.getfrminventory(GlobalVariables.user_exist, 2, CStr(sender.Text), "", securityParam)
                    OradataInv = ClassDataAccess.Getdatafill(strsql, GlobalVariables.globalADO, GlobalVariables.globalCommandType, GlobalVariables.globalDbParams(0), strmsg, securityParam)
                    If Not OradataInv Is Nothing Then
                        If OradataInv.Rows.Count > 0 Then


                            ' The caption is "Warning" joined directly to the form's title. The
                            ' message names the IWID from the first matching row only.
                            Dim dlgresult As DialogResult = XtraMessageBox.Show("Input series is already on stock inventory with IWID " & OradataInv.Rows(0)(GlobalVariables.ClassSetting.SettingValueTable(inwinventorywid)).ToString, "Warning" & Text)

                            ' Clearing the text and returning focus makes the user enter another
                            ' series. Validation is not cancelled through e.
                            sender.Text = "" ' for difference name

                            sender.Focus()


                            Exit Sub

                        End If
                    End If
                End If

            End If
        Catch ex As Exception
            GlobalVariables.formError(ex, Me)
        End Try
    End Sub


#End Region


#Region "Data navigator"

    ''' <summary>
    ''' Naivagtor click content 
    ''' </summary>
    Private Sub DNFillDisplayinventory_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.NavigatorButtonClickEventArgs) Handles DNFillDisplayinventory.ButtonClick

        Try
            ' While a mode is active, navigating would load another record over the inputs being
            ' entered, so clicks are ignored.
            If pubflag <> "" Then  ' to stop further action if save new

                Exit Sub

            End If
            Dim ipos As Integer = DNFillDisplayinventory.Position
            ' The button type's name is matched against setting strings. Types that match no case
            ' keep the navigator's current Position.
            Select Case e.Button.ButtonType.ToString()
                Case GlobalVariables.ClassSetting.SettingValueTable(keyaddtonavigateon)
                    ipos = 0
                Case GlobalVariables.ClassSetting.SettingValueTable(keylasttonavigateon)
                    ' Example: with 5 rows in dtnav, the last-row case gives index 4.
                    ipos = dtnav.Rows.Count - 1 ' to fix navigate variable
                Case GlobalVariables.ClassSetting.SettingValueTable(prevnavigateon)
                    ' The case keyed by prevnavigateon moves one row forward, and the
                    ' keyminustonavigateon case moves one row back.
                    ipos = ipos + 1
                Case GlobalVariables.ClassSetting.SettingValueTable(keyminustonavigateon)
                    ipos = ipos - 1
            End Select
            ' Out-of-range indexes do nothing. Example: with 3 rows, moving forward from position
            ' 2 gives 3, and moving back from 0 gives -1, so no row is loaded in either case.
            If (ipos >= 0 And ipos <= (dtnav.Rows.Count - 1)) Then

                cleartextsinput(dtnav.Rows(ipos)(0).ToString())

            End If



        Catch ex As Exception
            GlobalVariables.formError(ex, Me)
        End Try

    End Sub


    ''' <summary>
    ''' Handles the same ButtonClick event with the same logic as
    ''' DNFillDisplayinventory_ButtonClick.
    ''' </summary>
    Private Sub DNFillDisplayinventory_ButtonClick1(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.NavigatorButtonClickEventArgs) Handles DNFillDisplayinventory.ButtonClick

        Try
            If pubflag <> "" Then Exit Sub ' to stop further action if save new
            Dim ipos As Integer = DNFillDisplayinventory.Position
            Select Case e.Button.ButtonType.ToString()
                Case GlobalVariables.ClassSetting.SettingValueTable(keyaddtonavigateon)
                    ipos = 0
                Case GlobalVariables.ClassSetting.SettingValueTable(keylasttonavigateon)
                    ipos = dtnav.Rows.Count - 1 ' to fix navigate variable
                Case GlobalVariables.ClassSetting.SettingValueTable(prevnavigateon)
                    ipos = ipos + 1
                Case GlobalVariables.ClassSetting.SettingValueTable(keyminustonavigateon)
                    ipos = ipos - 1
            End Select
            If (ipos >= 0 And ipos <= (dtnav.Rows.Count - 1)) Then

                cleartextsinput(dtnav.Rows(ipos)(0).ToString())

            End If



        Catch ex As Exception
            GlobalVariables.formError(ex, Me)
        End Try

    End Sub


#End Region

#Region "Keydown Handles"

    Private Sub ctxtinvinwdoctype_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ctxtinvinwdoctype.KeyDown, ctxtinvinwseries.KeyDown _
 , ntxtinvinwtotalforms.KeyDown, ntxtinvinwformto.KeyDown, ntxtinvinwformfrom.KeyDown, leactype.KeyDown, ntxtinvinwardno.KeyDown, ddpinvinward.KeyDown

        Try


            ' Only F1 is handled. Every other key passes through untouched.
            If e.KeyCode = Keys.F1 Then


                ' The control's Name is compared, ignoring case, with control-name setting values.
                ' A name that matches no case shows no help.
                Select Case sender.Name

                    Case GlobalVariables.ClassSetting.SettingValueTable(cinventorysyetemiid)

                        ' The help file path is the application's startup folder joined to the
                        ' helppathname setting. The topic id comes from a setting key that differs
                        ' from the one matched in the Case line.
                        Help.ShowHelp(Me, Application.StartupPath & GlobalVariables.ClassSetting.SettingValueTable(helppathname), HelpNavigator.TopicId, GlobalVariables.ClassSetting.SettingValueTable(inventorystockwarehouseid))

                    Case GlobalVariables.ClassSetting.SettingValueTable(cinventorystockwarehouseid)

                        Help.ShowHelp(Me, Application.StartupPath & GlobalVariables.ClassSetting.SettingValueTable(helppathname), HelpNavigator.TopicId, GlobalVariables.ClassSetting.SettingValueTable(inventoryiid))

                    Case GlobalVariables.ClassSetting.SettingValueTable(cinventoryiid)

                        Help.ShowHelp(Me, Application.StartupPath & GlobalVariables.ClassSetting.SettingValueTable(helppathname), HelpNavigator.TopicId, GlobalVariables.ClassSetting.SettingValueTable(inwarddatereceiveid))



                    Case GlobalVariables.ClassSetting.SettingValueTable(cinwarddatereceiveid)

                        Help.ShowHelp(Me, Application.StartupPath & GlobalVariables.ClassSetting.SettingValueTable(helppathname), HelpNavigator.TopicId, GlobalVariables.ClassSetting.SettingValueTable(inwardnumberid))

                    Case GlobalVariables.ClassSetting.SettingValueTable(cinwardnumberid)

                        Help.ShowHelp(Me, Application.StartupPath & GlobalVariables.ClassSetting.SettingValueTable(helppathname), HelpNavigator.TopicId, GlobalVariables.ClassSetting.SettingValueTable(inwarddoctypeid))

                    Case GlobalVariables.ClassSetting.SettingValueTable(cinwarddoctypeid)

                        Help.ShowHelp(Me, Application.StartupPath & GlobalVariables.ClassSetting.SettingValueTable(helppathname), HelpNavigator.TopicId, GlobalVariables.ClassSetting.SettingValueTable(inwardformtypeid))

                    Case GlobalVariables.ClassSetting.SettingValueTable(cinwardformtypeid)

                        Help.ShowHelp(Me, Application.StartupPath & GlobalVariables.ClassSetting.SettingValueTable(helppathname), HelpNavigator.TopicId, GlobalVariables.ClassSetting.SettingValueTable(inwardtotalformid))

                    Case GlobalVariables.ClassSetting.SettingValueTable(cinwardtotalformid)

                        Help.ShowHelp(Me, Application.StartupPath & GlobalVariables.ClassSetting.SettingValueTable(helppathname), HelpNavigator.TopicId, GlobalVariables.ClassSetting.SettingValueTable(inwardfromnumberid))


                End Select

            End If


        Catch ex As Exception
            ' Any failure, such as a missing help file, is passed to formError along with this
            ' form instead of propagating.
            GlobalVariables.formError(ex, Me)
        End Try

    End Sub


#End Region

End Class
