' Handles F1 and F2 for a large set of editors on the bank detail form through one shared KeyDown
' handler. The handler picks its action from the sending control's name. F1 opens a topic in a
' compiled help file that sits beside the executable, and F2 fills one of two MICR text boxes from
' getmicrid. Option Compare Text makes the Select Case name matches case-insensitive. Any error is
' passed to HandleException, so a failed help launch or lookup never escapes the key event.
Option Compare Text

Imports CDSLVeriNew
Imports DevExpress.Utils
Imports DevExpress.Utils.Menu
Imports LdSchil

Partial Public Class frmBankDetailMaster
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

    ''' <summary>
    ''' One handler serves every control in the Handles list. To give a new field F1 help or F2
    ''' lookup, add it here and add a matching Case below; the order of the cases does not matter.
    ''' </summary>
    Private Sub c49bc2e939c7c2bcb4c33f9b1e9e0a34b_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles leldproddesc.KeyDown, leAcType.KeyDown, ctxtclientcode.KeyDown, ctxtClientName.KeyDown, ctxtnsdlacno.KeyDown, ctxtnsdlMICRNo.KeyDown, lensdlbankactype.KeyDown, ctxtnsdlIFSCCode.KeyDown, ctxtnsdlAddress1.KeyDown, ctxtnsdlAddress2.KeyDown, ctxtnsdlAddress3.KeyDown, ctxtnsdlCity.KeyDown, ctxtnsdlPin.KeyDown, ctxtnsdlBankName.KeyDown, ctxtldbrcode.KeyDown, ctxtldbankmicr.KeyDown, ctxtldbankacno.KeyDown, leldBankName.KeyDown, leldbankpoaflag.KeyDown, leldbankdefaultmode.KeyDown, leldbankactype.KeyDown, ctxtcdsldivflag.KeyDown, ctxtcdslIFSC.KeyDown, ctxtcdslBankMICR.KeyDown, ctxtcdslacno.KeyDown, ctxtcdslID.KeyDown, ctxtcdslInstruction.KeyDown, lecdslcurrency.KeyDown, lecdslBankactype.KeyDown, leMFproddesc.KeyDown, leMFbankpoaflag.KeyDown, leMFbankdefaultmode.KeyDown, leMFbankactype.KeyDown, ctxtMFbankacno.KeyDown, ctxtMFbankmicr.KeyDown, ctxtMFbrcode.KeyDown, leMFBankName.KeyDown
        ' Wrapping both key branches means a missing help file or a failing getmicrid call is
        ' reported instead of propagating out of the UI event.
        Try

            ' The help path is built from Application.StartupPath, so CCMS_Help.chm must be
            ' deployed in the same folder as the executable. Each Case passes its topic id as a
            ' string to HelpNavigator.TopicId.
            If e.KeyCode = Keys.F1 Then
                ' sender is typed Object, so Name is resolved at run time. Controls in the Handles
                ' list that have no Case here, such as ctxtClientName and ctxtcdsldivflag, do
                ' nothing on F1.
                Select Case sender.Name
                    Case "leAcType"
                        Help.ShowHelp(Me, Application.StartupPath & "\CCMS_Help.chm", HelpNavigator.TopicId, "97")
                    Case "ctxtclientcode"
                        Help.ShowHelp(Me, Application.StartupPath & "\CCMS_Help.chm", HelpNavigator.TopicId, "98")
                    Case "lestCountry"

                        Help.ShowHelp(Me, Application.StartupPath & "\CCMS_Help.chm", HelpNavigator.TopicId, "100")
                    Case "leldproddesc"

                        Help.ShowHelp(Me, Application.StartupPath & "\CCMS_Help.chm", HelpNavigator.TopicId, "101")
                    Case "lensdlbankactype"
                        Help.ShowHelp(Me, Application.StartupPath & "\CCMS_Help.chm", HelpNavigator.TopicId, "110")
                    Case "leldbankactype"
                        Help.ShowHelp(Me, Application.StartupPath & "\CCMS_Help.chm", HelpNavigator.TopicId, "115")
                    Case "ctxtldbankmicr"
                        Help.ShowHelp(Me, Application.StartupPath & "\CCMS_Help.chm", HelpNavigator.TopicId, "107")
                    Case "lecdslcurrency"
                        Help.ShowHelp(Me, Application.StartupPath & "\CCMS_Help.chm", HelpNavigator.TopicId, "122")
                    Case "leldbankpoaflag"
                        Help.ShowHelp(Me, Application.StartupPath & "\CCMS_Help.chm", HelpNavigator.TopicId, "116")
                    Case "leMFbankpoaflag"
                        Help.ShowHelp(Me, Application.StartupPath & "\CCMS_Help.chm", HelpNavigator.TopicId, "125")
                    Case "leldbankdefaultmode"
                        Help.ShowHelp(Me, Application.StartupPath & "\CCMS_Help.chm", HelpNavigator.TopicId, "117")
                    Case "leMFbankdefaultmode"
                        Help.ShowHelp(Me, Application.StartupPath & "\CCMS_Help.chm", HelpNavigator.TopicId, "126")
                    Case "leldBankName"
                        Help.ShowHelp(Me, Application.StartupPath & "\CCMS_Help.chm", HelpNavigator.TopicId, "118")
                    Case "ctxtldbankacno"
                        ' Several topic ids are shared by more than one field, for example 114
                        ' here and for ctxtnsdlAddress3, so editing one help topic changes what
                        ' both fields show.
                        Help.ShowHelp(Me, Application.StartupPath & "\CCMS_Help.chm", HelpNavigator.TopicId, "114")
                    Case "ctxtnsdlacno"
                        Help.ShowHelp(Me, Application.StartupPath & "\CCMS_Help.chm", HelpNavigator.TopicId, "108")
                    Case "ctxtnsdlMICRNo"
                        Help.ShowHelp(Me, Application.StartupPath & "\CCMS_Help.chm", HelpNavigator.TopicId, "109")
                    Case "ctxtnsdlIFSCCode"
                        Help.ShowHelp(Me, Application.StartupPath & "\CCMS_Help.chm", HelpNavigator.TopicId, "111")
                    Case "ctxtnsdlAddress1"
                        Help.ShowHelp(Me, Application.StartupPath & "\CCMS_Help.chm", HelpNavigator.TopicId, "112")
                    Case "ctxtnsdlAddress2"
                        Help.ShowHelp(Me, Application.StartupPath & "\CCMS_Help.chm", HelpNavigator.TopicId, "113")
                    Case "ctxtnsdlAddress3"
                        Help.ShowHelp(Me, Application.StartupPath & "\CCMS_Help.chm", HelpNavigator.TopicId, "114")
                    Case "ctxtnsdlCity"
                        Help.ShowHelp(Me, Application.StartupPath & "\CCMS_Help.chm", HelpNavigator.TopicId, "115")
                    Case "leMFproddesc"
                        Help.ShowHelp(Me, Application.StartupPath & "\CCMS_Help.chm", HelpNavigator.TopicId, "124")
                    Case "ctxtnsdlBankName"
                        Help.ShowHelp(Me, Application.StartupPath & "\CCMS_Help.chm", HelpNavigator.TopicId, "106")
                    Case "ctxtnsdlPin"
                        Help.ShowHelp(Me, Application.StartupPath & "\CCMS_Help.chm", HelpNavigator.TopicId, "116")
                    Case "ctxtcdslacno"
                        Help.ShowHelp(Me, Application.StartupPath & "\CCMS_Help.chm", HelpNavigator.TopicId, "128")
                    Case "ctxtcdslID"
                        Help.ShowHelp(Me, Application.StartupPath & "\CCMS_Help.chm", HelpNavigator.TopicId, "129")
                    Case "ctxtcdslInstruction"
                        Help.ShowHelp(Me, Application.StartupPath & "\CCMS_Help.chm", HelpNavigator.TopicId, "130")
                    Case "ctxtcdslIFSC"
                        Help.ShowHelp(Me, Application.StartupPath & "\CCMS_Help.chm", HelpNavigator.TopicId, "131")
                    Case "ctxtcdslBankMICR"
                        Help.ShowHelp(Me, Application.StartupPath & "\CCMS_Help.chm", HelpNavigator.TopicId, "132")
                    Case "ctxtldbrcode"
                        Help.ShowHelp(Me, Application.StartupPath & "\CCMS_Help.chm", HelpNavigator.TopicId, "121")
                    Case "lecdslBankactype"
                        Help.ShowHelp(Me, Application.StartupPath & "\CCMS_Help.chm", HelpNavigator.TopicId, "119")
                    Case "ctxtMFbankmicr"
                        ' This uses the same topic as ctxtldbankmicr, so the MICR fields of both
                        ' sections open one help page.
                        Help.ShowHelp(Me, Application.StartupPath & "\CCMS_Help.chm", HelpNavigator.TopicId, "107")
                    Case "ctxtMFbankacno"
                        Help.ShowHelp(Me, Application.StartupPath & "\CCMS_Help.chm", HelpNavigator.TopicId, "123")
                    Case "ctxtcdslIFSCCode"
                        Help.ShowHelp(Me, Application.StartupPath & "\CCMS_Help.chm", HelpNavigator.TopicId, "131")
                    Case "leMFBankName"
                        Help.ShowHelp(Me, Application.StartupPath & "\CCMS_Help.chm", HelpNavigator.TopicId, "106")
                    Case "ctxtMFbrcode"
                        Help.ShowHelp(Me, Application.StartupPath & "\CCMS_Help.chm", HelpNavigator.TopicId, "127")
                End Select

            ElseIf e.KeyCode = Keys.F2 Then

                ' F2 is acted on only for the two MICR boxes; every other sender matches no Case
                ' and the key press has no effect.
                Dim controlName As String = ""
                controlName = sender.Name
                Select Case controlName
                    Case "ctxtldbankmicr"

                        ' getmicrid's result is turned into text with ToString and trimmed, then
                        ' it replaces whatever was typed in the box. If it returns an empty value,
                        ' the box is cleared.
                        ctxtldbankmicr.Text = getmicrid().ToString().Trim()


                    Case "ctxtMFbankmicr"

                        ' This calls the same lookup as the ctxtldbankmicr case, so any change to
                        ' getmicrid affects both MICR fields alike.
                        ctxtMFbankmicr.Text = getmicrid().ToString().Trim()


                End Select

            End If

        Catch ex As Exception
            ' The form is passed as the owner so HandleException can report the error against this
            ' window. The key press is then treated as handled without any further action.
            HandleException(ex, Me)
        End Try
    End Sub

End Class
