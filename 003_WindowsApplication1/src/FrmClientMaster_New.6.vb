' Marks some of the current client's input fields with a red border, and disables several menu
' entries while the form is active. RedColourTextbox reads control names for gstrClientID from the
' database. It finds each named control anywhere on the form and attaches TextBox_Paint to it, so
' the border is drawn again on every repaint. The Activated handler works separately from that
' lookup.
Imports System.Data.SqlClient

Imports CCMService

Imports DevExpress.Office.Utils
Imports DevExpress.Utils
Imports DevExpress.Utils.Extensions
Imports DevExpress.XtraBars.Helpers
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.ViewInfo
Imports DevExpress.Xpo.DB

Imports Oracle.DataAccess.Client ' ADD 2.0 GST 

Imports Accounting

Imports System.Security.Cryptography
Imports System.Math
Imports System.IO.Compression
Imports clientlevel


Imports CCMService.Common


Partial Public Class FrmClientMaster_New
    Inherits DevExpress.XtraEditors.XtraForm

    Private Sub FrmClientMaster_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        Try
            'W2410-1163 : Jammu&Kashmir : Disable - Change in Name of Client.
            mdlTransaction.blnChangeNameofClient = False
            Dim frmMenu As frmMenu = frmAMSMaster.mnuAMSMaster.mnuClientMaster
            frmMenu.mnucompparameter.Enabled = False
            frmMenu.mnuResetDisplay.Enabled = False
            frmMenu.mnCompany.Enabled = False
            frmMenu.mnumandatory.Enabled = False
            frmMenu = Nothing
        Catch ex As Exception
            CatchHandler(ex, Nothing)
        End Try
    End Sub
    Private Sub TextBox_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs)
        Dim g As Graphics = e.Graphics
        Dim rect As System.Drawing.RectangleF = DirectCast(sender, System.Windows.Forms.Control).ClientRectangle
        ' Shrinking by one pixel on each side keeps the right and bottom edges visible; for
        ' example, a 100x20 client area gives a rectangle at (1,1) sized 98x18.
        rect.Inflate(-1.0F, -1.0F)
        g.DrawRectangle(Pens.Red, rect.Left, rect.Top, rect.Width, rect.Height)
    End Sub
    Private Sub RedColourTextbox()

        Dim strControls As String = String.Empty
        Dim dtTable As New DataTable
        Dim strquery As String
        Dim strErrorMsg As String = String.Empty
        strquery = GetResourceString(RESLOGEN.ID_2362604)
        strquery = strquery + GetResourceString(RESLOGEN.ID_2362691) & PublicVar.mdlMainVaribles.gstrClientID.ToString().Trim() & GetResourceString(RESLOGEN.ID_2291612)
        ' When istrCrypto is 1, a random seed is stored in istrCryptoSeed and appended to the
        ' query, the plain query is logged, and the text is encrypted; the same flag is passed to
        ' GetData.
        If PublicConst.istrCrypto = 1 Then
            PublicVar.mdlMainVaribles.istrCryptoSeed = Rnd()
            strquery = strquery & GetResourceString(RESLOGEN.ID_2362604) & PublicVar.mdlMainVaribles.istrCryptoSeed
            Logger.WriteLog(LogCategory._INFO, "GetClientMasterSec Query => " & strquery)
            strquery = CommonCryptoEngine.EncryptSql(strquery, GetResourceString(RESLOGEN.ID_2362688))
        End If

        dtTable = CCMService.CommonUtilities.GetData(strquery, PublicVar.mdlMainVaribles.gstrUserName, PublicVar.mdlMainVaribles.gstrPassword, PublicVar.mdlMainVaribles.gdefaultoracleconnection(0), strErrorMsg, PublicConst.istrCrypto)
        dtTable.Dispose()

        ' Each row's name column is appended followed by a separator from resources; the result is
        ' split on commas below, so names separate only if that separator supplies a comma.
        For intLoop As Integer = 0 To dtTable.Rows.Count - 1
            strControls = strControls & dtTable.Rows(intLoop)(GetResourceString(RESLOGEN.ID_2362610)) & GetResourceString(RESLOGEN.ID_2362706)
        Next

        Dim arrControl() As String = strControls.Split(","c)

        For inT As Integer = 0 To arrControl.Length - 1
            Try
                ' Find also searches nested containers; the Try skips any name whose lookup or
                ' TextEdit cast fails, such as a control of another type, and the loop moves on to
                ' the next name.
                Dim c As Object = Me.Controls.Find(arrControl(inT), True)
                If c.Length > 0 Then
                    Dim Txt As TextEdit = DirectCast(c(0), TextEdit)
                    If Not IsNothing(Txt) Then
                        AddHandler Txt.Paint, AddressOf TextBox_Paint
                    End If
                End If
            Catch ex As Exception

            End Try
        Next
    End Sub

End Class
