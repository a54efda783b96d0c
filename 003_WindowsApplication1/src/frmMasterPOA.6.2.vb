' Gives the POA master form its context help and its link to the main menu. Pressing F1 in a
' handled text box opens the help file that sits beside the executable, at a topic chosen by the
' sending control's name. The form also reports its main-menu button through IMenuDetails. Option
' Compare Text makes every name test in the handler case-insensitive. Errors during the help
' lookup go to CatchOperations with this form, and a set of parameterless private delegate types
' named after form actions such as save, delete and print is declared at the end.
Option Compare Text

Partial Public Class frmMasterPOA
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

    Private Sub ctxtAddress1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ctxtAddress1.KeyDown
        ' Get The Help
        Try
            ' Only F1 does anything here. Every other key falls through with no effect, and
            ' e.Handled is never set, so the key still reaches the control as usual.
            If e.KeyCode = Windows.Forms.Keys.F1 Then
                Dim controlname As Object
                ' This reads the sender's Name late-bound into an Object. The comparisons below
                ' are then string compares under Option Compare Text, so a name spelled
                ' "CTXTADDRESS1" would match the same branch as "ctxtAddress1".
                controlname = sender.name
                ' Each branch maps one control name to a fixed topic id in the same help file, and
                ' the first match wins. A name that is not listed opens no help at all. To give
                ' another field help, add a branch with its own topic id.
                If controlname = "leDP" Then
                    Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "1331")
                ElseIf controlname = "ctxtUniqueRef" Then
                    Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "1332")
                ElseIf controlname = "ctxtMasterPOAID" Then
                    Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "1333")
                ElseIf controlname = "chkConfWaived" Then
                    Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "1334")
                ElseIf controlname = "leStatement" Then
                    Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "1335")
                ElseIf controlname = "ctxtPANNumber" Then
                    Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "1336")
                ElseIf controlname = "leOccupation" Then
                    Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "1337")
                ElseIf controlname = "ntxtNoofSignatures" Then
                    Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "1338")
                ElseIf controlname = "leStatus" Then
                    Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "1339")
                ElseIf controlname = "leSubStatus" Then
                    Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "1340")
                ElseIf controlname = "ctxtPANExemption" Then
                    Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "1341")
                ElseIf controlname = "leTitle" Then
                    Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "1342")
                ElseIf controlname = "ctxtSuffix" Then
                    Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "1343")
                ElseIf controlname = "ctxtFirstName" Then
                    Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "1344")
                ElseIf controlname = "ctxtMiddleName" Then
                    Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "1345")
                ElseIf controlname = "ctxtLastName" Then
                    Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "1346")
                ElseIf controlname = "ctxtAddress1" Or controlname = "ctxtAddress2" Or controlname = "ctxtAddress3" Then
                    Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "1347")
                ElseIf controlname = "ctxtCity" Then
                    Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "1348")
                ElseIf controlname = "ctxtPinCode" Then
                    Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "1349")
                ElseIf controlname = "leStatename" Then
                    Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "1350")
                ElseIf controlname = "ctxtCountry" Then
                    Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "1351")
                ElseIf controlname = "ctxtFaxNumber" Then
                    Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "1352")
                ElseIf controlname = "ctxtEmailID" Then
                    Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "1353")
                ElseIf controlname = "ctxtTeleNumber" Then
                    Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "1354")
                End If
            End If
        Catch ex As Exception
            ' Any exception in this handler is handed to CatchOperations together with the form
            ' instead of escaping the KeyDown event. That includes one from the late-bound Name
            ' lookup or from opening the help file.
            CatchOperations(ex, Me)
        End Try


    End Sub

    ''' <summary>
    ''' Lets any code holding this form as an IMenuDetails find the main-menu button that belongs to
    ''' it. My.Forms.frmMenu refers to the default instance of frmMenu, which is created on first
    ''' access if none exists yet.
    ''' </summary>
    Public ReadOnly Property Menu() As DevExpress.XtraBars.BarButtonItem Implements IMenuDetails.Menu
        Get
            Return My.Forms.frmMenu.cdslpoa
        End Get
    End Property

    ''' <summary>
    ''' Each of these delegate types fits a Sub that takes no arguments and returns nothing, so any
    ''' parameterless method of the form can be assigned to the matching type. They are private to
    ''' this class.
    ''' </summary>
    Private Delegate Sub frmSaveEventHandler()
    Private Delegate Sub frmDeleteEventHandler()
    Private Delegate Sub frmAddEventHandler()
    Private Delegate Sub frmRefreshEventHandler()
    Private Delegate Sub frmExitEventHandler()
    Private Delegate Sub frmFindEventHandler()
    Private Delegate Sub frmEditEventHandler()
    Private Delegate Sub frmBrowseEventHandler()
    Private Delegate Sub frmPrintEventHandler()
    Private Delegate Sub frmExcelEventHandler()
End Class
