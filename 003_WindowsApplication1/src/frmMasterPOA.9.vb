' Gives this form's fields F1 context help and links the form to a main-window menu button. A
' KeyDown handler reads the Tag of the control that raised the key and opens the matching topic ID
' in a help file under the application's startup folder, passing any exception to the shared
' system-error handler. The Menu property, required by IMenuDetails, returns the bar button on the
' main form that belongs to this form. Option Compare Text makes every Tag comparison below
' case-insensitive, so "poa_name" and "POA_NAME" open the same topic.
Option Compare Text

Partial Public Class frmMasterPOA
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

    ''' <summary>
    ''' The Handles clause wires ctxtAddress1's KeyDown here, but the topic is chosen from sender's
    ''' Tag rather than from the control itself, so any control routed to this handler gets the
    ''' topic its own Tag selects.
    ''' </summary>
    Private Sub KeyEventCtx(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles ctxtAddress1.KeyDown
        Try
            If e.KeyCode = Keys.F1 Then
                ' sender.Tag is read late-bound; a Tag that matches no case falls through the
                ' Select and no help window opens.
                Select Case sender.Tag
                    ' The help path is the startup folder joined directly to gs_StrPathHelp with
                    ' no separator added, so any path separator has to come from gs_StrPathHelp
                    ' itself.
                    Case Is = "POA_sdt" : Help.ShowHelp(Me, Application.StartupPath & gs_StrPathHelp, HelpNavigator.TopicId, "2906")
                    Case Is = "POA_name" : Help.ShowHelp(Me, Application.StartupPath & gs_StrPathHelp, HelpNavigator.TopicId, "2910")
                    Case Is = "POA_PASSPORTNO" : Help.ShowHelp(Me, Application.StartupPath & gs_StrPathHelp, HelpNavigator.TopicId, "2915")
                    Case Is = "POA_startdate" : Help.ShowHelp(Me, Application.StartupPath & gs_StrPathHelp, HelpNavigator.TopicId, "2916")
                    Case Is = "POA_enddate" : Help.ShowHelp(Me, Application.StartupPath & gs_StrPathHelp, HelpNavigator.TopicId, "2917")
                    Case Is = "POA_address4" : Help.ShowHelp(Me, Application.StartupPath & gs_StrPathHelp, HelpNavigator.TopicId, "2919")
                    Case Is = "POA_custname" : Help.ShowHelp(Me, Application.StartupPath & gs_StrPathHelp, HelpNavigator.TopicId, "4769")
                    Case Is = "POA_insuredbirthdate" : Help.ShowHelp(Me, Application.StartupPath & gs_StrPathHelp, HelpNavigator.TopicId, "1772")
                    Case Is = "POA_insuredsex" : Help.ShowHelp(Me, Application.StartupPath & gs_StrPathHelp, HelpNavigator.TopicId, "1111")
                    Case Is = "POA_MARSTS" : Help.ShowHelp(Me, Application.StartupPath & gs_StrPathHelp, HelpNavigator.TopicId, "2921")
                    Case Is = "POA_race" : Help.ShowHelp(Me, Application.StartupPath & gs_StrPathHelp, HelpNavigator.TopicId, "2922")
                    Case Is = "POA_IDNO" : Help.ShowHelp(Me, Application.StartupPath & gs_StrPathHelp, HelpNavigator.TopicId, "2923")
                    Case Is = "POA_contactno" : Help.ShowHelp(Me, Application.StartupPath & gs_StrPathHelp, HelpNavigator.TopicId, "2924")
                    Case Is = "POA_occp" : Help.ShowHelp(Me, Application.StartupPath & gs_StrPathHelp, HelpNavigator.TopicId, "2927")
                    Case Is = "POA_nationality" : Help.ShowHelp(Me, Application.StartupPath & gs_StrPathHelp, HelpNavigator.TopicId, "2926")
                    Case Is = "POA_placeofbirth" : Help.ShowHelp(Me, Application.StartupPath & gs_StrPathHelp, HelpNavigator.TopicId, "5288")
                    ' All three address lines share one topic ID with POA_address4 above.
                    Case "POA_address1", "POA_address2", "POA_address3" : Help.ShowHelp(Me, Application.StartupPath & gs_StrPathHelp, HelpNavigator.TopicId, "2919")
                    Case Is = "POA_Remark" : Help.ShowHelp(Me, Application.StartupPath & gs_StrPathHelp, HelpNavigator.TopicId, "5289")
                    Case Is = "POA_AllUW" : Help.ShowHelp(Me, Application.StartupPath & gs_StrPathHelp, HelpNavigator.TopicId, "5290")
                    Case Is = "POA_ultPolicy" : Help.ShowHelp(Me, Application.StartupPath & gs_StrPathHelp, HelpNavigator.TopicId, "5291")
                    Case Is = "POA_TOTclient" : Help.ShowHelp(Me, Application.StartupPath & gs_StrPathHelp, HelpNavigator.TopicId, "5292")
                    Case Is = "POA_TOTLIFE" : Help.ShowHelp(Me, Application.StartupPath & gs_StrPathHelp, HelpNavigator.TopicId, "5293")
                    Case Is = "POA_Comment" : Help.ShowHelp(Me, Application.StartupPath & gs_StrPathHelp, HelpNavigator.TopicId, "5294")
                    Case Is = "POA_email" : Help.ShowHelp(Me, Application.StartupPath & gs_StrPathHelp, HelpNavigator.TopicId, "4814")
                End Select
            End If
        Catch ex As Exception
            ' Any exception from the Tag lookup or the help call goes, with this form, to the
            ' shared handler instead of leaving the key event.
            AppCode.handlingSystemErr(ex, Me)
        End Try
    End Sub

    Public ReadOnly Property Menu As DevExpress.XtraBars.BarButtonItem Implements IMenuDetails.Menu
        Get
            ' My.Forms.frmMain returns the main form's default instance and creates it if none
            ' exists yet.
            Return My.Forms.frmMain.cdslpoa
        End Get
    End Property

    ''' <summary>
    ''' These are ten separate parameterless Sub delegate types, and each can wrap any no-argument
    ''' Sub of this form.
    ''' </summary>
    Private Delegate Sub InvokeCallback1()
    Private Delegate Sub InvokeCallback2()
    Private Delegate Sub InvokeCallback3()
    Private Delegate Sub InvokeCallback4()
    Private Delegate Sub InvokeCallback5()
    Private Delegate Sub InvokeCallback6()
    Private Delegate Sub InvokeCallback7()
    Private Delegate Sub InvokeCallback8()
    Private Delegate Sub InvokeCallback9()
    Private Delegate Sub InvokeCallback10()
End Class
