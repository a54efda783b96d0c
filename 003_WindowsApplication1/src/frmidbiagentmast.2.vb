' Loads a form of agent licence records, with Option Compare Text making every string comparison
' in this file case-insensitive. On load the form moves to the top-left corner, binds Space to
' close each lookup, builds the toolbar and fills the grid through FillApplication. It then fills
' the lookups, shows the first row's record and locks editing. FillApplication must run before
' ShowRecord because it sets fillDataSet. Closing is refused unless AllowClose is True, and Esc
' raises Esctape.
Option Compare Text

Imports CCMService.Common
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports System.ServiceModel
Imports System.ServiceModel.Description
Imports Oracle.ManagedDataAccess.Types

Partial Public Class frmidbiagentmast
    Inherits DevExpress.XtraEditors.XtraForm

    Dim ldBar As LDToolBar
    Dim fillDataSet As DataTable 'Tabel
    Dim ldCommonFunc As LDcommonFunctions
    Dim cmbtnClick As String


    Private Event SaveShortKeyPress As SaveShortKeyPressEventHandler
    Private Event KeyEnterPress As KeyEnterPressEventHandler
    Dim AllowClose As Boolean

    ''' <summary>
    ''' Because the close button is also disabled at load, the form can only close from code that
    ''' sets AllowClose to True first.
    ''' </summary>
    Private Sub FormClosingCancel(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If AllowClose = False Then
            e.Cancel = True
        End If
    End Sub
    Private Sub KeyPressEsc(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' Chr(27) is the Escape character, and cmbtnClick is set to "Esc" before any Esctape
        ' handler runs.
        If e.KeyChar = Chr(27) Then
            cmbtnClick = "Esc"
            RaiseEvent Esctape()
        End If
    End Sub
    Private Sub FormLoad(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ldCommonFunc.LD_DisableCloseButton(Handle)
        leRegionCode.Properties.CloseUpKey = New KeyShortcut(System.Windows.Forms.Keys.Space)
        leCityCode.Properties.CloseUpKey = New KeyShortcut(System.Windows.Forms.Keys.Space)
        leBranchCode.Properties.CloseUpKey = New KeyShortcut(System.Windows.Forms.Keys.Space)
        leTeamLeaderDSTCode.Properties.CloseUpKey = New KeyShortcut(System.Windows.Forms.Keys.Space)
        leAgentCategoryCode.Properties.CloseUpKey = New KeyShortcut(System.Windows.Forms.Keys.Space)
        leCityMast.Properties.CloseUpKey = New KeyShortcut(System.Windows.Forms.Keys.Space)
        leStateMast.Properties.CloseUpKey = New KeyShortcut(System.Windows.Forms.Keys.Space)

        Top = 0
        Left = 0
        Try
            Dim MyArrayList As New System.Collections.ArrayList
            With MyArrayList
                .Add("SaveAdd")
                .Add("SaveEdit")
                .Add("Delete")
                .Add("Print")
                .Add("Exits")
                .Add("ReFresh")
                .Add("Approve")
                .Add("Reject")
            End With
            ldBar.LD_ToolBar(Me, brMainMenu, Bar1, MyArrayList)

            FillApplication()
            FillLookup()
            ' Only the first column of the first row is passed, and only when FillApplication
            ' returned rows.
            If fillDataSet.Rows.Count > 0 Then ShowRecord(fillDataSet.Rows(0)(0).ToString())
            ldCommonFunc.LD_EnableChange(Me, False)
            ' After editing is locked, every toolbar item is enabled except the one whose Tag is
            ' "ReFresh".
            For Each itm In brMainMenu.Items
                If itm.Tag = "ReFresh" Then
                    itm.Enabled = False
                Else
                    itm.Enabled = True
                End If
            Next

            WaitForm.Instance.IsWait = False

        Catch ex As Exception
            ShowError(ex, Me)
        End Try


    End Sub

    Private Sub FillApplication()

        Try
            Dim mQry As String
            Dim strQry As String = ""
            mQry = ""
            mQry &= "SELECT a.AGENT_CODE, a.NAME,a.AGENT_LICENSE_NO FROM DCFILE.DC_IL_AGENT_LICENSE a "
            mQry &= " WHERE a.AGENT_CODE IN ('A0004','A0006','A0010','A0019')  ORDER BY a.NAME"

            ' In "SRN" mode the query is filtered by a random REFFNO value and encrypted before it
            ' is sent.
            If NameEncrypt = "SRN" Then
                Dim securityBytes(3) As Byte
                Using securityRng As New System.Security.Cryptography.RNGCryptoServiceProvider()
                    securityRng.GetBytes(securityBytes)
                End Using
                ' Four random bytes become a UInt32, and dividing by 2^32 gives a fraction in [0,
                ' 1), so 2147483648 gives "0.5".
                mSecurity = CStr(CSng(BitConverter.ToUInt32(securityBytes, 0) / 4294967296.0))

                ' The filter is added by replacing the ORDER BY clause, so it joins the WHERE
                ' clause ahead of the sort.
                mQry = mQry.Replace(" ORDER BY a.NAME", " and a.REFFNO='" & mSecurity & "' ORDER BY a.NAME")
                Logger.WriteLog(LogCategory.InfoLog, "Dynamic Query Description " & mQry)
                mQry = CommonCryptoEngine.EncryptSql(mQry, "<sql-encryption-key>")
                Logger.WriteLog(LogCategory.InfoLog, "Encrypter Query " & mQry)

            End If
            fillDataSet = LD_FillTable(mQry, NameCN, EnvironmentLogName, LoginInfo(0), strQry, NameEncrypt)

            ' strQry starts empty and is read back as a status. Any text not starting with "OK" is
            ' shown without its first two characters, and the grid is left unbound.
            If strQry.Trim().Substring(0, 2) <> "OK" Then
                XtraMessageBox.Show(strQry.Substring(2).Trim(), "Message : " & Text, MessageBoxButtons.OK)
                Return
            End If

            If fillDataSet.Rows.Count > 0 Then
                DNFillDisplay.DataSource = fillDataSet.DefaultView
            End If

        Catch ex As Exception
            ShowError(ex, Me)
        End Try
    End Sub

End Class
