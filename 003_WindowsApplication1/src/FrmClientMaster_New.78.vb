' Handles three jobs for the client master form: closing it, searching for and loading a client,
' and copying the composed client name into dependent fields. Option Compare Text makes every
' string comparison here, including the flag checks and the account-type Select Case,
' case-insensitive. Closing and searching share a lock step that builds an SP_ClientMastLock call
' with a fresh Rnd value as the process id, logs it, encrypts it and executes it. The search takes
' a "~"-separated result from the common search dialog into globals, then calls SetRecord, which
' reads mnpcommonclientnumber.
Option Compare Text

Imports CCMService.Entity
Imports CCMService.Authentication
Imports System.Net.Dns
Imports System.Diagnostics
Imports Microsoft.Win32
Imports System.Data.SqlClient
Imports System.ServiceModel
Imports System.Drawing.Color
Imports DevExpress.XtraEditors
Imports CCMService.Common
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.Data
Imports DevExpress.Utils
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraReports.UserDesigner
Imports DevExpress.XtraPdfViewer
Imports DevExpress.XtraReports.Design
Imports DevExpress.XtraGrid
Imports DevExpress.XtraPrinting
Imports DevExpress.LookAndFeel
Imports DevExpress.Utils.Drawing
Imports DevExpress.XtraSpreadsheet
Imports DevExpress.XtraSpreadsheet.API.Native
Imports DevExpress.XtraSpreadsheet.Import.Xls
Imports System.Net.Mail
Imports System.IO.Compression
Imports CCM.FileTransfer
Imports CDSL
Imports DevExpress.XtraRichEdit
Imports System.Xml.Serialization

Partial Public Class FrmClientMaster_New
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails
    Private c44afb645a2f54ba91ec0e6c131d1f2d4 As LDToolBar
#Region "Public Variables"
    Private c153a526bb2b216268534850db8cfb1b9 As DataTable
    Friend cbc4aa67f922275b68c36e6f4fff58c25 As DataTable
    Private cceec2610f2c1fc1ebea4b13dc8e5b549 As DataSet
    Private mdtRecordList As DataTable
    ''' <summary>
    ''' Set True only when the user confirms the close prompt and False when they decline; Friend so
    ''' other code can read the answer.
    ''' </summary>
    Friend mbCloseConfirmed As Boolean
    Private cfe10833e33553e3cd3a0597fe05628ff As DataTable
    Private c2b6d6033b643b1735d81bdcb13b8e9ba As DataTable
#End Region

#Region "Button Close"
    Private Sub CloseClientMaster() Handles Me.c987335012d1b5af0fb7369fb67316f35
        Try
            Dim lcQuery As String
            If DevExpress.XtraEditors.XtraMessageBox.Show( _
                                                        "Do you want to Close Client Master ", _
                                                        "Confirmation", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                ' The menu items and BtnClMast below are re-enabled only on a confirmed close,
                ' before the cached tables are released.
                mbCloseConfirmed = True
                With frmMenu
                    .mnucompparameter.Enabled = True
                    .mnCompany.Enabled = True
                    .mnumandatory.Enabled = True
                    .mnuResetDisplay.Enabled = True
                    .MastInfo.Enabled = True
                    .Clientinfoforretransmit.Enabled = True
                    .ClientInfoforacchange.Enabled = True
                End With
                cadff9e2334db1868d0f17bb821aa14c2.BtnClMast.Enabled = True


                c153a526bb2b216268534850db8cfb1b9 = Nothing
                c3242c5c1ca2998e99909c52ce22b2edd = Nothing
                cfe10833e33553e3cd3a0597fe05628ff = Nothing
                c2b6d6033b643b1735d81bdcb13b8e9ba = Nothing
                cbc4aa67f922275b68c36e6f4fff58c25 = Nothing
                cceec2610f2c1fc1ebea4b13dc8e5b549 = Nothing
                c44afb645a2f54ba91ec0e6c131d1f2d4 = Nothing

                mdtRecordList = Nothing

                ' Cleared together with the cached tables, just before the form closes.
                gblnExecute = False

                Me.Close()
            Else
                mbCloseConfirmed = False
            End If
            ' This lock block sits outside the confirmation If, so it runs whether the user
            ' answered Yes or No, provided the flag and dark-mode checks match and a client number
            ' is set.
            If cf2fd4b0a9b1f2b5c5f32e94d8fce1433(16) = gbl_sourcecode5 And _
                                        gcllightdark = gcldark _
                                        And mnpcommonclientnumber <> 0 Then
                lcQuery = String.Empty
                lcQuery = lcQuery & " Exec SP_ClientMastLock " & mnpcommonclientnumber
                ' Each lock call gets a new Rnd value, appended after the client number as the
                ' process id.
                gccommoncurrentproc = Rnd()
                lcQuery = lcQuery & ",'" & gccommoncurrentproc

                ' Logged before encryption, so the log holds the readable statement.
                Logger.WriteLog(LogCategory.DEBUG, "ClientMast Lock: " & lcQuery)

                lcQuery = CommonCryptoEngine.EncryptSql(lcQuery, "SQL_ENCRYPTION_KEY_PLACEHOLDER")
                ExecuteSqlStatement(lcQuery, Nothing)

            End If

        Catch ex1 As Exception
            Call ReportException(ex1, Nothing)
        End Try
    End Sub
#End Region

#Region "Search button click"

    Private Sub SearchClient() Handles Me.ClientSearchRequested
        Dim cacommonsearch As New frmCommonSearch
        Dim lcsqlclient As String = ""
        Dim lcretval As String = ""
        Dim lnretsno As Integer = 0
        Dim n As DialogResult
        If cf2fd4b0a9b1f2b5c5f32e94d8fce1433(16) = gbl_sourcecode5 And
            gcllightdark = gcldark And
            ctxtClientCode.Text <> "" Then
            ' The typed client code has each single quote doubled before it is embedded in the
            ' quoted argument.
            lcsqlclient = lcsqlclient & " Exec SP_Run_RepInfofor_Crmastsearch " & "'" & ctxtClientCode.Text.Replace("'", "''") & "'" & ",'',0,''"
            Dim lodt As New DataTable
            ' The process id is appended and the text encrypted only when ORA_USE_NEW_FW is 1;
            ' otherwise the plain statement goes to QueryDataTable, which also receives the flag.
            If ORA_USE_NEW_FW = 1 Then
                gccommoncurrentproc = Rnd()
                lcsqlclient = lcsqlclient & ",'" & gccommoncurrentproc
                Logger.WriteLog(LogCategory.DEBUG, "ClientMast Lock: " & lcsqlclient)
                lcsqlclient = CommonCryptoEngine.EncryptSql(lcsqlclient, "SQL_ENCRYPTION_KEY_PLACEHOLDER")
            End If
            lodt = QueryDataTable(lcsqlclient, gccmconstring, gccmcommonuser, gccmcommonpwd(0), lcretval, ORA_USE_NEW_FW)
            With lodt
                If .Rows.Count > 0 Then
                    ' The "sno" value arrives as a string and is converted implicitly to Integer;
                    ' with no rows, lnretsno stays 0 and the lock below still runs with 0.
                    lnretsno = lodt.Rows(0)("sno").ToString()
                End If
            End With
            lodt.Dispose()

            lcsqlclient = String.Empty
            lcsqlclient = lcsqlclient & " Exec SP_ClientMastLock " & lnretsno
            gccommoncurrentproc = Rnd()
            lcsqlclient = lcsqlclient & ",'" & gccommoncurrentproc

            Logger.WriteLog(LogCategory.DEBUG, "ClientMast Lock: " & lcsqlclient)

            lcsqlclient = CommonCryptoEngine.EncryptSql(lcsqlclient, "SQL_ENCRYPTION_KEY_PLACEHOLDER")
            ExecuteSqlStatement(lcsqlclient, Nothing)
        End If

        Try
            ' Picks the authorisation string from the menu image type; if no branch matches,
            ' CommonUserAutho keeps its earlier value.
            If gcpgImagetype_mnu = ReadActionString_rptFileLocation Or gcpgImagetype_mnu = ReadActionString_rptLocation Then
                CommonUserAutho = ReadActionString_MECLRetnew
            ElseIf gcpgImagetype_mnu = ReadActionString_MECLRet Then
                CommonUserAutho = ReadActionString_MECLRet
            End If

            n = cacommonsearch.ShowDialog(Me)
            ' An empty return string means nothing was chosen, so the current record is left as it
            ' is.
            If cacommonsearch.pcSearchRetString <> "" Then
                ' Fields 0, 3, 4 and 7 are read, so the string needs at least eight fields; a
                ' shorter one raises an index error, which the Catch reports.
                Dim x As String() = Split(cacommonsearch.pcSearchRetString, "~")
                gcpgsearchkey = x(0).ToString()
                mnpcommonclientnumber = x(4).ToString()
                glclientslno = x(7).ToString()
                gcpgCommonSendStDt = x(3).ToString

                ' Runs only after mnpcommonclientnumber has been set from field 4, since SetRecord
                ' loads data for that number.
                SetRecord()

            End If

        Catch ex As Exception
            Call ReportException(ex, Nothing)
        Finally
            ' The dialog is disposed in Finally, so this happens after a successful load and after
            ' an error alike.
            cacommonsearch.Dispose()
        End Try

    End Sub
#End Region

#Region "Subroutine SetRecord"
    ''' <summary>
    ''' Runs the load steps in a fixed order under a wait cursor and restores the arrow cursor on
    ''' both success and failure.
    ''' </summary>
    Public Sub SetRecord()
        Dim lscls As New LDcommonFunctions
        Try
            Me.Cursor = Cursors.WaitCursor
            cedbf61136c11081a9646f4ebe0ef779c(Me)
            cff9936149e7204c2bd1cd41a47a8da07()
            ShowGeneralinfo()
            c254f923e14940bc88ebfb75b598eb15c(mnpcommonclientnumber)
            EnableDisablegrids(False)
            Me.BringToFront()
            Me.Cursor = Cursors.Arrow
        Catch ex As Exception
            Me.Cursor = Cursors.Arrow
            Call ReportException(ex, Nothing)
        End Try
    End Sub
#End Region


#Region "Set Ld Details"
    ''' <summary>
    ''' Acts only for the add and modify options; any other option changes nothing.
    ''' </summary>
    Public Sub SetLdDetails(ByVal lcOption As String)
        Try
            Select Case lcOption
                Case gcpgoptAddflagcaps, gcpgoptModflagcaps
                    ' The cheque print name is rebuilt unless the flag equals MECA and the image
                    ' type is EC at the same time.
                    If cf2fd4b0a9b1f2b5c5f32e94d8fce1433(16) <> gbl_mnu_rptflag_MECA Or (cf2fd4b0a9b1f2b5c5f32e94d8fce1433(16) = gbl_mnu_rptflag_MECA And gcpgImagetype_mnu <> gcpgImagetypeEC) Then
                        Select Case leAcType.Text.Trim
                            Case gcpgsbac, gcpgsbsa, gcpgzbac, gcpgzbsa
                                loUsrLDDetails.ctxtchqprintname.Properties.MaxLength = 70
                                ' The name is first + " " + middle + a space only if middle is
                                ' nonblank + last: "A","B","C" gives "A B C" and "A","","C" gives
                                ' "A C".
                                loUsrLDDetails.ctxtchqprintname.Text = loUsrGenInfo.ctxtGenfirstname.Text.Trim & " " & _
                                        loUsrGenInfo.ctxtGenmiddlename.Text.Trim & IIf(loUsrGenInfo.ctxtGenmiddlename.Text.Trim = "", "", " ") & _
                                        loUsrGenInfo.ctxtGenlastname.Text.Trim

                                If loUsrMultiFirm.grconmfotherdet.DataSource IsNot Nothing Then
                                    If loUsrMultiFirm.grvwmfotherdet.RowCount > 0 Then
                                        For lnI As Integer = 0 To loUsrMultiFirm.grvwmfotherdet.RowCount - 1
                                            ' Only rows with a nonblank mfOthAcType get the new
                                            ' cheque print name; rows without one keep their
                                            ' value.
                                            If loUsrMultiFirm.grvwmfotherdet.GetRowCellValue(lnI, "mfOthAcType").ToString().Trim <> "" Then
                                                loUsrMultiFirm.grvwmfotherdet.SetRowCellValue(lnI, "MOD_CHQPRTNAME", loUsrLDDetails.ctxtchqprintname.Text.ToString.Trim())
                                            End If
                                        Next
                                    End If
                                End If

                        End Select
                    End If


                    ctxtclientname.Text = loUsrGenInfo.ctxtGenfirstname.Text.Trim & " " & _
                                            loUsrGenInfo.ctxtGenmiddlename.Text.Trim & IIf(loUsrGenInfo.ctxtGenmiddlename.Text.Trim = "", "", " ") & _
                                            loUsrGenInfo.ctxtGenlastname.Text.Trim

                    ' The beneficiary account name is filled only for sourcecode5, whereas the
                    ' client name and the primary name on either side of it are always set.
                    If cf2fd4b0a9b1f2b5c5f32e94d8fce1433(16) = gbl_sourcecode5 Then
                        loUsrLDDetails.ctxtbeneficiaryac.Text = loUsrGenInfo.ctxtGenfirstname.Text.Trim & " " & _
                                        loUsrGenInfo.ctxtGenmiddlename.Text.Trim & IIf(loUsrGenInfo.ctxtGenmiddlename.Text.Trim = "", "", " ") & _
                                        loUsrGenInfo.ctxtGenlastname.Text.Trim
                    End If

                    loUsrNSDLDetails.ctxtnsdlprimaryname.Text = loUsrGenInfo.ctxtGenfirstname.Text.Trim & " " & loUsrGenInfo.ctxtGenmiddlename.Text.Trim & IIf(loUsrGenInfo.ctxtGenmiddlename.Text.Trim = "", "", " ") & loUsrGenInfo.ctxtGenlastname.Text.Trim

            End Select
        Catch ex1 As Exception
            Call ReportException(ex1, Nothing)

        End Try
    End Sub
#End Region
End Class
