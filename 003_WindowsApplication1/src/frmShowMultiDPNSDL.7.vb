' Binds the main menu bar to private navigation events and loads a profile table from the
' database. EnableMenubar disables change tracking through m_Common, resolves the form path, then
' sets a property on every menu item: items whose checked property equals one configured message
' get False and all others get True. It then calls GetData. GetData builds the SQL from configured
' message text and fills dtProfile. Every method routes exceptions to LD_ErrorHandle, and Option
' Compare Text makes the string comparisons case-insensitive.
Option Compare Text

Imports CCMService.Common
Imports DevExpress.LookAndFeel
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraSpreadsheet.Menus
Imports DevExpress.XtraSpreadsheet.Services
Imports Microsoft.VisualBasic.CompilerServices

Partial Public Class frmShowMultiDPNSDL
    Inherits DevExpress.XtraEditors.XtraForm

    Dim m_Common As LDcommonFunctions
    Dim formPath As String

#Region "Bind Menu Event"

    Dim dtProfile As DataTable


    Private Sub GetData()
        Try
            ' dtProfile is cleared first, so a failed query leaves it Nothing rather than holding
            ' the previous result.
            dtProfile = Nothing

            Dim Err_msg As String = ""
            Dim sql As String = ""

            sql = sql & m_Config.GetSystemMessage(6406645)

            If m_UpdateInfo.dbServerName = m_Config.GetSystemMessage(38015) Then
                ' Rnd yields a value in [0, 1), which is stored on m_UpdateInfo and also appended
                ' to the SQL.
                m_UpdateInfo.runRandomNumberClient = Rnd()
                sql = sql & m_Config.GetSystemMessage(38018) & m_UpdateInfo.runRandomNumberClient
                Logger.WriteLog(LogCategory.DESCRIPTIONS, m_Config.GetSystemMessage(38023) & sql)
                ' Only this server name gets the random suffix and encryption, and the SQL is
                ' logged both before and after it is encrypted.
                sql = CommonCryptoEngine.EncryptSql(sql, m_Config.GetSystemMessage(38056))
                Logger.WriteLog(LogCategory.DESCRIPTIONS, m_Config.GetSystemMessage(38089) & sql)
            End If
            ' The query always uses the first connection string entry.
            dtProfile = m_db.GetDataTableByName(sql, m_UpdateInfo.dbSchema, m_UpdateInfo.runMode, m_UpdateInfo.dbConnectionStr(0), Err_msg, m_UpdateInfo.dbServerName)
        Catch ex As Exception
            m_UpdateInfo.LD_ErrorHandle(ex, Me)
        End Try
    End Sub


    Private Delegate Sub gotoProfile()
    Private Delegate Sub gotoProfile2()

    Private Delegate Sub gopreProfile()
    Private Delegate Sub gonextProfile()

    Private Delegate Sub refreshProfile()
    Private Delegate Sub closeProfile()

    Private Event evtGotoGroup As gotoProfile2
    Private Event evtGotoProfile As gotoProfile
    Private Event evtGoPrevious As gopreProfile
    Private Event evtGoNext As gonextProfile

    ''' <summary>
    ''' A name matching none of the four messages does nothing, and a raised event with no handlers
    ''' attached has no effect.
    ''' </summary>
    Private Sub brMainMenu_ItemClick(ByVal sender As Object, ByVal e As ItemClickEventArgs) Handles brMainMenu.ItemClick
        Try
            If e.Item.Name = m_Config.GetSystemMessage(1331825) Then
                RaiseEvent evtGotoGroup()
            ElseIf e.Item.Name = m_Config.GetSystemMessage(71262) Then
                RaiseEvent evtGotoProfile()
            ElseIf e.Item.Name = m_Config.GetSystemMessage(71280) Then
                RaiseEvent evtGoPrevious()
            ElseIf e.Item.Name = m_Config.GetSystemMessage(71289) Then
                RaiseEvent evtGoNext()
            End If
        Catch ex As Exception
            m_UpdateInfo.LD_ErrorHandle(ex, Me)
        End Try
    End Sub

    Dim sMasterKey_As As String
#End Region

    Private Sub EnableMenubar()
        Try

            sMasterKey_As = ""

            m_Common.LD_EnableChange(Me, False)
            GetPath(formPath)
            For Each i In brMainMenu.Items
                ' CallByName reads and writes the properties by name at run time, so a wrong name
                ' only fails when this loop runs.
                If CallByName(i, m_Config.GetSystemMessage(71271), CallType.Get) = m_Config.GetSystemMessage(71280) Then
                    CallByName(i, m_Config.GetSystemMessage(67266), CallType.Let, False)
                Else
                    CallByName(i, m_Config.GetSystemMessage(67266), CallType.Let, True)
                End If
            Next

            GetData()
        Catch ex As Exception
            m_UpdateInfo.LD_ErrorHandle(ex, Me)
        End Try
    End Sub

End Class
