' Handles the toolbar, browse and search flows of the NSDL POA modification form, with
' case-insensitive string comparisons because of Option Compare Text. Toolbar clicks are turned
' into form events, and each event handler drives one flow: picking a record, editing, cancelling
' back to view, searching, or quitting. Each flow that loads a record follows the same order:
' DispDetails first, then LoadNSDLDetails and LoadNSDLPOADetails with the global gpcLdCode. The
' search flow stores the chosen client code in pcClientCode, and the edit flow redisplays from
' that field.
Option Compare Text

Imports CCMService.Common
Imports CCMService.Entity
Imports System.ServiceModel
Imports TORVEDOR
Imports System.Security.Policy

Partial Public Class frmNSDLPOAModification
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Set to "View" when the form returns to its view state in CancelMode.
    ''' </summary>
    Dim pcModeFlag As String
    Dim tempNSDLdtl As DataTable
    Dim objToolbar As LDToolBar
    Dim XtraTabChangeFlag As Boolean
    Dim EditChangeFlag As Boolean
    ''' <summary>
    ''' Holds the first pipe-separated field of the last search result, which EditMode passes back
    ''' to DispDetails.
    ''' </summary>
    Dim pcClientCode As String
    Dim objCommonFunc As LDcommonFunctions
    Dim objNSDLcls As TORVEDOR.clsNSDLmasterdetails

    Private Event SaveMode As SaveModeEventHandler

    ''' <summary>
    ''' Asks objNSDLcls for an encrypted browse query built from the login branch and gpcMode, and
    ''' passes that encrypted string unchanged to the browse dialog.
    ''' </summary>
    Private Sub frmNSDLPOAModification_AddMode() Handles Me.AddMode
        Dim FrmCommonBrow As New FrmCommonBrowse
        Dim pcEncrp As String = "", pcDecrp As String = ""

        Try

            pcEncrp = objNSDLcls.getNSDLPOAModification(gpcLoginBranch, 1, "", "", "", "", gpcMode)
            Dim dtBrowse As DataTable = LD_GetDecryptData(pcEncrp, gpcConstr, gpcDataKey, gpcDataString(0), pcDecrp, gpcMode)
            With FrmCommonBrow
                .pcBrowFormCap = LD_Langdef("CommonMsg", 6027588)
                .Height = 348
                .pcBrowQuery = pcEncrp
                .pcBrowseInputString = LD_Langdef("CommonMsg", 1890754)
                .ShowDialog(Me)

                ' An empty return string means the dialog gave no selection, so the method leaves
                ' before any details are cleared or loaded.
                If FrmCommonBrow.pcBrowRetString = "" Then
                    Exit Sub
                End If
            End With

            ' DispDetails runs before the two loaders, which both read gpcLdCode after it returns.
            Call DispDetails(FrmCommonBrow.pcBrowRetString)
            Call LoadNSDLDetails(gpcLdCode.ToString)
            Call LoadNSDLPOADetails(CStr(gpcLdCode))

        Catch ex As Exception
            CatchException(ex, Me)
        End Try

    End Sub

    Private Sub frmNSDLPOAModification_EditMode()
        Try
            ' Clears the controls and calls LD_EnableChange with False before the toolbar loop, so
            ' the loop and the lines after it decide the final enabled state.
            Call objCommonFunc.LD_ClearControls(Me)
            Call objCommonFunc.LD_EnableChange(Me, False)


            ' Disables items tagged "EditMode" and enables every other toolbar item; with Option
            ' Compare Text the tag match ignores case.
            For Each btn In brMainMenu.Items
                If btn.Tag = "EditMode" Then
                    btn.Enabled = False
                Else
                    btn.Enabled = True
                End If

            Next btn
            btnTransmittoDP.Enabled = True
            chkAllowEdit.Enabled = True
            chkAllowEdit.Checked = True


            ' Redisplays the client from the most recent search in SaveMode.
            Call DispDetails(pcClientCode)


            Call LoadNSDLDetails(CStr(gpcLdCode))
            Call LoadNSDLPOADetails(CStr(gpcLdCode))

        Catch ex As Exception
            CatchException(ex, Me)

        End Try
    End Sub

    ''' <summary>
    ''' Turns a toolbar click into the event whose name matches the item's Name, ignoring case; an
    ''' unmatched name does nothing.
    ''' </summary>
    Private Sub frmNSDLPOAModification_MainMenu(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles brMainMenu.ItemClick

        Try
            If e.Item.Name = "AddMode" Then
                RaiseEvent AddMode()
            ElseIf e.Item.Name = "EditMode" Then
                RaiseEvent EditMode()
            ElseIf e.Item.Name = "CancelMode" Then
                RaiseEvent CancelMode()
            ElseIf e.Item.Name = "SaveMode" Then
                RaiseEvent SaveMode()
            ElseIf e.Item.Name = "QuitForm" Then
                RaiseEvent QuitForm()
            End If
        Catch ex As Exception
            CatchException(ex, Me)

        End Try


    End Sub
    Private Sub frmNSDLPOAModification_CancelMode() Handles Me.CancelMode
        Dim tempctl
        Try
            pcModeFlag = "View"
            Call objCommonFunc.LD_EnableChange(Me, True)
            ' The helper sets the toolbar first, and the loop below then disables items tagged
            ' "cccviewwt" or "QuitForm", overriding the helper for those items.
            Call objToolbar.LD_EnableDisableToolBar(brMainMenu, "AddMode")
            For Each tempctl In brMainMenu.Items
                If tempctl.Tag = "cccviewwt" Or tempctl.Tag = "QuitForm" Then
                    tempctl.Enabled = False
                End If
            Next tempctl

            chkAllowEdit.Checked = True
            chkAllowEdit.Enabled = True
            ctxtClientCode.Enabled = False
            ctxtClientName.Enabled = False
            ctxtLDcode.Enabled = False
            ctxtBOID.Enabled = False
            ctxtDPID.Enabled = False
            ctxtSecondHolderName.Enabled = False
            ctxtThirdHolderName.Enabled = False
            ' The box was checked just above, so the NSDL email, mobile and flag editors end up
            ' disabled.
            If chkAllowEdit.Checked = True Then
                ctxtNSDLEmail.Enabled = False
                ctxtNSDLMobile.Enabled = False
                chknsdlemailfamflag.Enabled = False
                chkNSDLMobFamFlag.Enabled = False
                chkNSDLSMSFlag.Enabled = False
            Else
                ctxtNSDLEmail.Enabled = True
                ctxtNSDLMobile.Enabled = True
                chknsdlemailfamflag.Enabled = True
                chkNSDLMobFamFlag.Enabled = True
                chkNSDLSMSFlag.Enabled = True
            End If
            btnTransmittoDP.Enabled = False

            ' Cells stay editable, but sorting, filtering and grouping are turned off, so the rows
            ' keep their loaded order.
            With grvwnsdlpoadet
                .OptionsBehavior.Editable = True
                .OptionsCustomization.AllowSort = False
                .OptionsCustomization.AllowFilter = False
                .OptionsCustomization.AllowGroup = False
            End With

        Catch ex As Exception
            CatchException(ex, Me)

        End Try
    End Sub

    Private Sub frmNSDLPOAModification_QuitForm() Handles Me.QuitForm
        Try
            ' Nothing is released unless the user answers Yes.
            If DevExpress.XtraEditors.XtraMessageBox.Show(LD_Langdef("CommonMsg", 1800114), LD_Langdef("CommonMsg", 1391350) & Text, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then

                XtraTabChangeFlag = True
                EditChangeFlag = True

                Dim objF As frmMenu
                objF = frmMenu
                ' Re-enables the menu entry for this form on the frmMenu default instance.
                objF.mnuNSDLPOAmod.Enabled = True


                objF = Nothing
                objCommonFunc = Nothing
                objToolbar = Nothing
                tempNSDLdtl = Nothing

                ' Drops the helper and table references, then disposes the form before closing it.
                GC.Collect()
                GC.SuppressFinalize(Me)
                Dispose()
                Close()

            End If
        Catch ex As Exception
            CatchException(ex, Me)

        End Try
    End Sub

    Private Sub frmNSDLPOAModification_SaveMode() Handles Me.SaveMode
        Try

            Dim fdlogin As New frmCommonSearch
            ' Fetches the same branch- and mode-based query that AddMode uses, but feeds it to the
            ' search dialog instead.
            Dim pcsId As String = objNSDLcls.getNSDLPOAModification(gpcLoginBranch, 1, "", "", "", "", gpcMode)
            Dim tempStr() As String

            ' In mode "T" the query is decrypted and only the text before its first comma is kept.
            If gpcMode = "T" Then
                pcsId = CCMService.Common.CommonCryptoEngine.DecryptSql(pcsId, "<DEFAULT_KEY>")
                tempStr = Split(pcsId, ",", -1, CompareMethod.Text)
                pcsId = tempStr(0)
            End If

            gpcSearchMasterType = ""

            With fdlogin
                .pcColWidth = LD_Langdef("FINActMaster", 3803298)
                .pcSearchFormCap = LD_Langdef("FINActMaster", 3803369)
                .Height = 348
                .SearchSQL = pcsId
                .SearchFiledsList = LD_Langdef("CommonMsg", 6027649)
                .ShowDialog(Me)
            End With

            ' An empty search result leaves the form unchanged. For a result "A1|X", pcClientCode
            ' becomes "A1".
            If fdlogin.pcSearchRetString <> "" Then
                Dim pcRetVal() As String = Split(fdlogin.pcSearchRetString, "|", -1, CompareMethod.Text)

                pcClientCode = pcRetVal(0).ToString

                ' Clears the controls first, so the display and the two loaders fill a blank form
                ' in the same order as AddMode.
                objCommonFunc.LD_ClearControls(Me)
                Call DispDetails(pcClientCode.ToString)
                Call LoadNSDLDetails(gpcLdCode.ToString)
                Call LoadNSDLPOADetails(CStr(gpcLdCode))
                chkAllowEdit.Enabled = True
                chkAllowEdit.Checked = True
                ' As in CancelMode, the box is checked just above, so the NSDL contact editors
                ' stay disabled.
                If chkAllowEdit.Checked = True Then
                    ctxtNSDLEmail.Enabled = False
                    ctxtNSDLMobile.Enabled = False
                    chknsdlemailfamflag.Enabled = False
                    chkNSDLMobFamFlag.Enabled = False
                    chkNSDLSMSFlag.Enabled = False
                Else
                    ctxtNSDLEmail.Enabled = True
                    ctxtNSDLMobile.Enabled = True
                    chknsdlemailfamflag.Enabled = True
                    chkNSDLMobFamFlag.Enabled = True
                    chkNSDLSMSFlag.Enabled = True
                End If
            End If


        Catch ex As Exception
            CatchException(ex, Me)

        End Try

    End Sub


End Class
