' Loads depository identifiers and linked-server connection details from stored procedures into
' shared settings and form fields, and turns toolbar clicks into form events. Each loader follows
' one path: it names a procedure, optionally tags, logs and encrypts that text, runs it through
' clsSQLHelper.FillTable, then copies columns from the first returned row. Every method catches
' its own exceptions and passes them to ShowErrorLog, so callers never see a failure.
Option Compare Text

Imports PagingCollection
Imports TORVEDOR.ZENSATRO


Imports DevExpress.XtraEditors
Imports DevExpress.XtraBars
Imports TxtSearchType.Standard
Imports DevExpress.Utils.Menu
Imports DevExpress.Utils
Imports DevExpress.XtraEditors.Repository
Imports System.Data.OleDb
Imports CCMService.Common

Imports WindowsApplication1.Global_Settings
Imports System.Web.Script.Serialization

Partial Public Class FrmClientMaster_New
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

    Public Event btnNew As btnNewEventHandler
    Public Event btnSave As btnSaveEventHandler
    Public Event btnEdit As btnEditEventHandler
    Public Event btnDelete As btnDeleteEventHandler
    Public Event btnLast As btnLastEventHandler
    Public Event btnFirst As btnFirstEventHandler
    Public Event VerifyClickEvent1 As VerifyClickEvent1EventHandler


#Region "Schilling"

#End Region

    ''' <summary>
    ''' Stores the CDSL DP id and beneficiary account type in myPublic; with zero rows both keep
    ''' their previous values, and a non-numeric or null column makes CLng/CInt throw into the
    ''' Catch.
    ''' </summary>
    Public Sub SetCDSLDpText()
        Try
            Dim flag As String = ""
            Dim dtCdsl As New DataTable
            Dim cdslqry As String = "CDSLdpID_Get"
            ' Only when gsdbmsKey is 1 does the query get a fresh random TrackLog clause, a debug
            ' log entry and encryption; any other key sends the bare procedure name.
            If myPublic.gsdbmsKey = 1 Then

                myPublic.TrackLog = Rnd()
                cdslqry = cdslqry & " AND TrackLog ='" & myPublic.TrackLog
                Logger.WriteLog(LogCategory.DebugLog, "PD_big5integration_connstringget(" & cdslqry)
                cdslqry = CommonCryptoEngine.EncryptSql(cdslqry, "<sql-encryption-key-a>")
            End If

            ' The same connection, encryption flag, first sdbms key and DBMS key are passed by
            ' every loader here, so all of them run against the one configured database.
            dtCdsl = clsSQLHelper.FillTable(cdslqry, gloStrConnect, myPublic._UseEncription, myPublic._sdbmsKey(0), flag, myPublic.gsdbmsKey)
            If dtCdsl.Rows.Count > 0 Then
                myPublic.CDSLDpId = CLng(dtCdsl.Rows(0)("DPID"))
                myPublic.CDSLBeneAccType = CInt(dtCdsl.Rows(0)("Bene Acc Type"))
                dtCdsl.Dispose()
            End If
            dtCdsl = Nothing
        Catch ex As Exception
            ShowErrorLog(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Writes the NSDL DP id straight into the ctxtnsdldpid text box of loUsrNSDLDetails rather
    ''' than into shared settings; an empty result leaves the box unchanged.
    ''' </summary>
    Public Sub SetNsdlDpText()
        Try
            Dim flag As String = ""
            Dim dtnsdl As New DataTable
            Dim strsql As String = String.Empty

            strsql = "NSDLDPID_Get"
            If myPublic.gsdbmsKey = 1 Then

                myPublic.TrackLog = Rnd()
                strsql = strsql & " AND TrackLog ='" & myPublic.TrackLog
                Logger.WriteLog(LogCategory.DebugLog, "PD_big5integration_connstringget(" & strsql)
                strsql = CommonCryptoEngine.EncryptSql(strsql, "<sql-encryption-key-b>")
            End If
            dtnsdl = clsSQLHelper.FillTable(strsql, gloStrConnect, myPublic._UseEncription, myPublic._sdbmsKey(0), flag, myPublic.gsdbmsKey)
            If dtnsdl.Rows.Count > 0 Then
                loUsrNSDLDetails.ctxtnsdldpid.Text = CStr(dtnsdl.Rows(0)("DPID"))
                dtnsdl.Dispose()
            End If
            dtnsdl = Nothing
        Catch ex As Exception
            ShowErrorLog(ex, Nothing)
        End Try
    End Sub
#Region "Connection String"
    ''' <summary>
    ''' Fills tcSqlsource, tcSqluser and tcSQlpassword with the column values exactly as stored; no
    ''' return value is assigned, so the function yields Nothing.
    ''' </summary>
    Public Function ldconnectionstring()
        Try

            Dim flag As String = ""
            Dim dtlinkserverdetails As New DataTable
            Dim connectionstring_Get As String = "Connection_String_Get"
            If myPublic.gsdbmsKey = 1 Then

                myPublic.TrackLog = Rnd()
                connectionstring_Get = connectionstring_Get & " AND TrackLog ='" & myPublic.TrackLog
                Logger.WriteLog(LogCategory.DebugLog, "PD_big5integration_connstringget(" & connectionstring_Get)
                connectionstring_Get = CommonCryptoEngine.EncryptSql(connectionstring_Get, "<sql-encryption-key-b>")
            End If

            dtlinkserverdetails = clsSQLHelper.FillTable(connectionstring_Get, gloStrConnect, myPublic._UseEncription, myPublic._sdbmsKey(0), flag, myPublic.gsdbmsKey)


            ' Only a missing table is screened out; with zero rows the Rows(0) access throws, the
            ' Catch logs it, and the three fields keep their old values.
            If dtlinkserverdetails IsNot Nothing Then
                tcSqlsource = CStr(dtlinkserverdetails.Rows(0)("Ssource"))
                tcSqluser = CStr(dtlinkserverdetails.Rows(0)("Suser"))
                tcSQlpassword = CStr(dtlinkserverdetails.Rows(0)("Scred"))
                dtlinkserverdetails.Dispose()
            End If
            dtlinkserverdetails = Nothing
        Catch ex As Exception
            ShowErrorLog(ex, Nothing)
        End Try
    End Function
#End Region

    ''' <summary>
    ''' Runs the same procedure as ldconnectionstring but tests gsdbmsKey against myPublic._SQL, and
    ''' each column is decrypted with its own key before it lands in the penny-drop fields.
    ''' </summary>
    Public Function ldpennydropconnectionstring()

        Try
            Dim flag As String = ""
            Dim dtpennydropdetails As New DataTable
            Dim penydropconnectionstring As String = ""
            penydropconnectionstring = "Connection_String_Get"
            If myPublic.gsdbmsKey = myPublic._SQL Then

                myPublic.TrackLog = Rnd()
                penydropconnectionstring = penydropconnectionstring & " AND TrackLog ='" & myPublic.TrackLog
                Logger.WriteLog(LogCategory.DebugLog, "PD_big5integration_connstringget(" & penydropconnectionstring)
                penydropconnectionstring = CommonCryptoEngine.EncryptSql(penydropconnectionstring, "<sql-encryption-key-a>")
                ' This second entry records the encrypted text, so the log holds both the plain
                ' and the encrypted form of the query.
                Logger.WriteLog(LogCategory.DebugLog, "End PD_big5integration_connstringget(" & penydropconnectionstring)

            End If
            dtpennydropdetails = clsSQLHelper.FillTable(penydropconnectionstring, gloStrConnect, myPublic._UseEncription, myPublic._sdbmsKey(0), flag, myPublic.gsdbmsKey)
            ' Unlike the other loaders, the table is not disposed here; it is only released by
            ' setting the reference to Nothing.
            If dtpennydropdetails IsNot Nothing Then
                tcSqlpennydropsource = CryptingEngine.Decrypt(CStr(dtpennydropdetails.Rows(0)("Ssource")), "<source-decrypt-key>")
                tcSqlpennydropuser = CryptingEngine.Decrypt(CStr(dtpennydropdetails.Rows(0)("Suser")), "<user-decrypt-key>")
                tcSqlpennydropUsercredential = CryptingEngine.Decrypt(CStr(dtpennydropdetails.Rows(0)("Scred")), "<credential-decrypt-key>")

            End If
            dtpennydropdetails = Nothing
        Catch ex As Exception
            ShowErrorLog(ex, Nothing)
        End Try
    End Function

    ''' <summary>
    ''' Set to True only by the verify toolbar item below; nothing in this code resets it.
    ''' </summary>
    Friend IsVerifyClicked As Boolean ' Verify button pressed or not

    ''' <summary>
    ''' Routes every toolbar click by its image index, so the events depend on the bar items' image
    ''' order: 4 raises btnFirst, 5 raises btnLast, and any other unlisted index does nothing.
    ''' </summary>
    Private Sub barmgrclmast_ItemClick(sender As Object, e As ItemClickEventArgs) Handles barmgrclmast.ItemClick
        Try
            If e.Item.ImageIndex = 6 Then ' verify
                ' The flag is set before the event is raised, so handlers of VerifyClickEvent1
                ' already read it as True.
                IsVerifyClicked = True
                RaiseEvent VerifyClickEvent1()
            ElseIf e.Item.ImageIndex = 0 Then ' new
                RaiseEvent btnNew()

            ElseIf e.Item.ImageIndex = 1 Then ' save
                RaiseEvent btnSave()

            ElseIf e.Item.ImageIndex = 2 Then ' edit
                RaiseEvent btnEdit()
            ElseIf e.Item.ImageIndex = 3 Then ' del
                RaiseEvent btnDelete()
            ElseIf e.Item.ImageIndex = 4 Then
                RaiseEvent btnFirst()
            ElseIf e.Item.ImageIndex = 5 Then
                RaiseEvent btnLast()
            End If
        Catch ex As Exception
            ShowErrorLog(ex, Nothing)
        End Try
    End Sub
End Class
