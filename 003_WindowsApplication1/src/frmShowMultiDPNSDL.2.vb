Option Compare Text
Imports DevExpress.Xpo.DB.Helpers
Imports DevExpress.XtraEditors
Imports CCMService.Common.CommonCryptoEngine
Imports Oracle.ManagedDataAccess.Client
Imports CCMService.Common.Logger
Imports CCMService.Common

#Disable Warning BC40056 ' Namespace or type specified in the Imports 'System.IO' doesn't contain any public member or cannot be found. Make sure the namespace or the type is defined and contains at least one public member. Make sure the imported element name doesn't use any aliases.
#Enable Warning BC40056 ' Namespace or type specified in the Imports 'System.IO' doesn't contain any public member or cannot be found. Make sure the namespace or the type is defined and contains at least one public member. Make sure the imported element name doesn't use any aliases.
Imports Renci.SshNet
Imports ChilkatDotNet4

Partial Public Class frmShowMultiDPNSDL

    Private Event NewRecordRequested As NewRecordRequestedEventHandler
    Private Event LookupRequested As LookupRequestedEventHandler
    Private Event EditRequested As EditRequestedEventHandler
    Private Event SaveRequested As SaveRequestedEventHandler
    Private Event CancelRequested As CancelRequestedEventHandler
    Private Event CloseRequested As CloseRequestedEventHandler

#Region " Event Handlers "

    Private Sub Form_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Try
            ' The close is cancelled unless bClosingStatus is set, but DeInitializeImmediateExit
            ' below still runs on a cancelled close.
            If bClosingStatus = False Then
                e.Cancel = True
            End If

            DeInitializeImmediateExit()

        Catch exp As Exception
            LogException(exp, Me)
        End Try
    End Sub

#End Region

#Region " Back end routine "

    ''' <summary>
    ''' Builds the NSDL browse query and shows the picked account on the primary details tab. Errors
    ''' are logged, not raised.
    ''' </summary>
    Private Sub brLookup_Click() Handles Me.LookupRequested

        Dim objBrowse As New FrmCommonBrowse
        Dim pcQuery As String = ""
        Dim pcWhere As String = ""

        Try

            pcQuery = ""

            pcQuery &= strNSDLQuery
            pcQuery &= strNSDLcolumnswhereclause
            pcQuery &= strendquery

            If pcMakerCheckerLookupFlag = CCMConstants.EnableMakerChecker Then
                ' Rnd returns a Single in [0, 1), so the key is text such as 0.5. It is kept in
                ' pcTxtKey and appended before encryption, so the encrypted query carries it.
                pcTxtKey = CStr(Rnd())
                pcQuery = pcQuery & OraDb.DB_PREFIX & CCMConstants.RND_WHERE_COND & pcTxtKey
                ' The plain query is logged here, before EncryptSql replaces it. The second log
                ' entry holds only the encrypted text.
                Logger.WriteLog(LogCategory.AuditTrail, "RND_QUERY      : " & pcQuery)
                pcQuery = CommonCryptoEngine.EncryptSql(pcQuery, CCMConstants.SCREEN_MAKER_QUERY)
                Logger.WriteLog(LogCategory.AuditTrail, OraDb.DB_PREFIX & CCMConstants.MAKER_CHECKER_MAKER_QUERY & pcQuery)
            End If

            With objBrowse
                .pcBrowFormCap = "DP NSDL BrowseList "

                .pcColWidth = "15,35,17,15,15,15,15"
                .pcBrowQuery = pcQuery

                .pcBrowseInputString = "LTrim(`5"


                .ShowDialog(Me)

            End With

            ' An empty return string means nothing was picked, and the screen is left as it was.
            If objBrowse.pcBrowRetString = "" Then

            Else

                ' Clearing first stops fields of a previously shown record from staying where the
                ' new one has no value.
                LD_ClearControls(Me)
                SetData_Display(objBrowse.pcBrowRetString)

                CType(UsrNSDLDetails1.tabpagensdl, DevExpress.XtraLayout.TabbedGroup).SelectedTabPage = CType(UsrNSDLDetails1.tabnsdlprimarydetails, DevExpress.XtraLayout.LayoutGroup)

            End If

        Catch exp As Exception
            LogException(exp, Me)
        Finally
            objBrowse.Dispose()
        End Try

    End Sub


#End Region

End Class
