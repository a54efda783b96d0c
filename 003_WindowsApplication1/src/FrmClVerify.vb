' On load, embeds a borderless client master form in the left panel of a split container, then
' queries client document rows whose file path contains "CAF" and the client code, and shows the
' first row's File_Content bytes in a PDF viewer. pClientCode must be set before the form loads
' because the query is built from it. A wait dialog covers the work and is disposed on both the
' normal and error paths. Errors go to WriteErr.
Imports System.Data.OleDb
Imports System.IO
Imports DevExpress.XtraEditors
Imports DevExpress.Utils

Public Class FrmClVerify


    ''' <summary>
    ''' Backing field for pClientCode, read only by the load handler when it builds the document
    ''' query.
    ''' </summary>
    Private _pClientCode As String
    Public Property pClientCode() As String
        Get
            pClientCode = _pClientCode
        End Get
        Set(ByVal Value As String)
            _pClientCode = Value
        End Set
    End Property

    Private Sub FrmClVerify_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim wait As WaitDialogForm
        wait = New WaitDialogForm()

        Try
            ' Clearing first means a repeated load leaves only one embedded form in the panel.
            SplitContainerControl1.Panel1.Controls.Clear()
            Dim frm As FrmClientMaster_New
            frm = New FrmClientMaster_New()
            ' TopLevel must be False before a form can be added as a child control of a panel.
            frm.TopLevel = False
            frm.FormBorderStyle = FormBorderStyle.None
            frm.Dock = DockStyle.Fill
            frm.AutoScroll = True
            frm.pCalledFromClientverifySTCI = True
            SplitContainerControl1.Panel1.Controls.Add(frm)
            frm.Show()

            Dim pSqlstr As String

            pSqlstr = ""

            pSqlstr &= "SELECT doc.* FROM" & vbCrLf
            pSqlstr &= "(select distinct clientmaster.clientcode, NVL(TRIM(file_path), '') AS CAFDETAILS,Z.LDMSNOTEDETAILS FROM" & vbCrLf
            pSqlstr &= ""
            pSqlstr &= ""
            pSqlstr &= ""
            pSqlstr &= ""
            pSqlstr &= ""
            pSqlstr &= ""
            pSqlstr &= ""
            pSqlstr &= ""
            pSqlstr &= ""
            pSqlstr &= ""
            pSqlstr &= ""
            pSqlstr &= ""
            pSqlstr &= ""
            pSqlstr &= ""
            pSqlstr &= ""
            pSqlstr &= ""
            ' Single quotes are doubled so the code stays inside the SQL literal, so O'Neil
            ' becomes O''Neil. UPPER on both sides makes the match case-insensitive.
            pSqlstr &= "ClientMaster inner join (Select *  from ClientDocMaster_Folder_New where UPPER(file_path) like UPPER('%CAF%') and UPPER(file_path) like UPPER('%" & _pClientCode.Trim.Replace("'", "''") & "%') "

            ' The extra rights filter is appended only when the user's rights equal
            ' zensaTroVerify.
            If ZENSATRORights = CCMRights.zensaTroVerify Then
                pSqlstr &= GetRightsFilter("", "")
            End If

            pSqlstr &= ") doc on doc.clientCode = clientmaster.clientcode" & vbCrLf
            pSqlstr &= ""
            pSqlstr &= ""
            pSqlstr &= ""
            pSqlstr &= ""
            pSqlstr &= ""
            pSqlstr &= ""
            pSqlstr &= ""
            pSqlstr &= ""
            pSqlstr &= ""
            pSqlstr &= ""
            pSqlstr &= ""
            pSqlstr &= ""
            pSqlstr &= ""
            pSqlstr &= ""
            pSqlstr &= ""
            pSqlstr &= "ClientMaster inner join (Select *  from ClientDocMaster_Folder_New where UPPER(file_path) like UPPER('%CAF%') and UPPER(file_path) like UPPER('%" & _pClientCode.Trim.Replace("'", "''") & "%') "

            If ZENSATRORights = CCMRights.zensaTroVerify Then
                pSqlstr &= GetRightsFilter("", "")
            End If

            Dim DTCAF As New DataTable
            Dim pErrMsg As String = Nothing

            ' The query runs against the first configured data source, and pErrMsg receives any
            ' error text.
            DTCAF = GetDataTable(pSqlstr, ConnUserName, ConnPassword, ConnDataSources(0), pErrMsg, Nothing)

            If Not DTCAF Is Nothing Then
                If DTCAF.Rows.Count > 0 Then
                    Dim FileByte() As Byte

                    Try

                        ' Only the first row is shown. A DBNull File_Content fails the cast, is
                        ' caught, and leaves the viewer empty.
                        FileByte = CType(DTCAF.Rows(0)("File_Content"), Byte())
                        PdfViewer1.LoadDocument(New MemoryStream(FileByte))

                    Catch ex As Exception
                        ' This inner catch logs the error and lets the load finish instead of
                        ' aborting.
                        wait.Dispose()
                        WriteErr(ex, Me)
                    End Try
                End If
            End If

            wait.Dispose()

        Catch ex As Exception
            wait.Dispose()
            WriteErr(ex, Me)
        End Try
    End Sub
End Class
