Option Compare Text

Imports DevExpress.XtraEditors
Imports CCMService.Authentication

Partial Public Class frmSetupAccounts
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

    'Created Toolbar                                                                                         
    Private LdBrToolBar As LDToolBar

    '....DataTable.
    Private dtMaster As DataTable 'DataTable.

    ' ....Instance for class LDcommonFunctions.                               
    Private LDclsCommon As LDcommonFunctions

    ' ....its for count of records.                                                                           
    Private bolRecodsFlag As Boolean

    ' ....its for focus on search at browsing time.                                                   
    Private StrSearchcontrol As String

    ''' <summary>
    ''' Switches the form into edit mode, but only when GetCaption succeeds and dtMaster holds at
    ''' least one row.
    ''' </summary>
    Private Sub EditRecord() Handles Me.EditClicked
        '-------------------------------------------------------------------------------
        'FormName       :   <frmSetupAccounts>				                               '
        'CreatedOn      :   <06 May 2009>	                                           '
        'Modifications	:   Modified By and Modofied on (If any) 	                       '
        'Purpose        :   'Purpose of the form	                                     '
        '-------------------------------------------------------------------------------
        Dim dsResult As DataSet 'DataSet.
        Dim StrCaption As String 'String for Form Caption.
        Dim bolSuccess As Boolean 'Boolean Flag.
        Dim StrPreParedQuery As String 'String for Prepared Query.

        'use for form Caption.                                                                              
        StrPreParedQuery = Me.Name.GetMessage(6382479)
        bolSuccess = GetCaption(StrPreParedQuery, Me.Text)
        If bolSuccess = True Then
            Try
                'to check for value in the datatable
                If dtMaster.Rows.Count > 0 Then
                    StrSearchcontrol = Me.Name.GetMessage(149407)
                    ' The account code is disabled after this call so that it stays locked
                    ' whatever this call sets on the form's controls.
                    LDclsCommon.LD_EnableChange(Me, True)

                    ' ...to disabled the account code
                    ctxtAcCode.Enabled = False

                    ' ...call the fucntion for enabling toolbar.
                    LdBrToolBar.LD_EnableDisableToolBar(BrMainMenu, Me.Name.GetMessage(71262))

                    'Make the BarButtons false
                    For Each item As Object In BrMainMenu.Items
                        ' Item is typed as Object, so Caption is resolved at run time, and Option
                        ' Compare Text makes the caption match case-insensitive. Changing a button
                        ' caption text stops that button from being disabled here.
                        If item.Caption = Me.Name.GetMessage(71298) _
                                    Or item.Caption = Me.Name.GetMessage(71289) Then
                            item.Enabled = False
                        End If
                    Next

                    'Making the Grid in edit mode
                    grVwldbankdetails.OptionsBehavior.Editable = True

                    'Making The DataNavigator Read Only
                    Me.DnFillDisplay.Enabled = False

                    'Setting the Focus on the Account Name
                    ctxtAcName.Focus()
                    ccboFirmnumber.Visible = False
                    ctxtFirmnumber.Visible = True
                Else
                    ' With no records, only this message is shown and the form stays in its
                    ' current mode.
                    XtraMessageBox.Show(Me.Name.GetMessage(6382512), Me.Name.GetMessage(1391350) + Me.Text, MessageBoxButtons.OK)
                End If


            Catch ex As Exception
                ' Any control states changed before an error stay changed.
                LDManageErrors(ex, Me)
            End Try
        End If
    End Sub

    'Handle the closing of form                                     '
    Private Sub ExitForm() Handles Me.ExitClicked
        '-------------------------------------------------------------------------------
        'FormName       :   <frmSetupAccounts>				                               '
        'CreatedOn      :   <06 May 2009>	                                           '
        'Modifications	:   Modified By and Modofied on (If any) 	                       '
        'Purpose        :   'Purpose of the form	                                     '
        '-------------------------------------------------------------------------------
        Dim StrCaption As String 'String for Form Caption.
        Dim dsResult As DataSet 'Dataset.
        Dim bolSuccess As Boolean 'Boolean Flag.
        Dim StrPreParedQuery As String  'String For Prepare query.
        Dim frmMDI As frmMenu  'variable for refrense of MDI..

        Try
            If (XtraMessageBox.Show(Me.Name.GetMessage(1800114), _
                                    Me.Name.GetMessage(1127371) + Me.Text, MessageBoxButtons.YesNo) = _
                                   DialogResult.Yes) Then
                Select Case (1)
                    Case 1
                        bolRecodsFlag = True
                        ' EditRecord uses dtMaster, LDclsCommon and LdBrToolBar, so it must not
                        ' run after these are cleared.
                        LDclsCommon = Nothing
                        LdBrToolBar = Nothing
                        dtMaster = Nothing
                        ' To give Enable(True) to the menu items on MDIForm. 
                        frmMDI = My.Forms.frmMenu

                        frmMDI.mnucompparameter.Enabled = True
                        frmMDI.mnCompany.Enabled = True
                        frmMDI.mnumandatory.Enabled = True
                        frmMDI.mnuResetDisplay.Enabled = True
                        frmMDI.mnuSetupAccounts.Enabled = True
                        frmMDI = Nothing
                        ' The form closes only after the menu entries are restored. An error
                        ' before this point leaves the form open and is passed to LDManageErrors.
                        Me.Close() ' to close the form.
                End Select
            End If
        Catch ex As Exception
            LDManageErrors(ex, Me) 'Error Manager.      
        End Try
    End Sub

End Class
