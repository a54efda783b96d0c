' Loads default inspection details in two dependent queries: the first query's first row supplies
' x.clsDeclaration.GnuID, which is appended to the second query, whose first row fills the
' x.clsInspection fields. When CallFrom matches one value, each query gets a random DEFECTNO
' appended and is logged before and after encryption with CommonCryptoEngine.EncryptSql. An empty
' result from either query ends the routine early.
Option Compare Text
Imports TORVEDOR
Imports DevExpress.XtraEditors.Controls
Imports System.Security.Cryptography
Imports CCMService.Authentication
Imports DevExpress.XtraRichEdit.API.Native
Imports System.Drawing.Drawing2D
Imports DevExpress.XtraPrinting.Native.WebClientUIControl
Imports CCMService.Common
Imports clientlevel.ecCore
Imports CCMService.Entity
Partial Public Class frmREKYCdetails
   Inherits DevExpress.XtraEditors.XtraForm

#Region "Parameters"
   Private Sub PutDefaults()
      Dim sSQL As String = ""
      Dim dt As DataTable
      Dim sCurrDATE As String = ""
      Dim szYear As String = ""
      Try
         sSQL = ""
         ' The first query's result must contain the column read into GnuID below.
         sSQL = sSQL & gVar.F(2822180)
         sSQL = sSQL & gVar.F(2822253)
         sSQL = sSQL & gVar.F(2822314)
         sSQL = sSQL & gVar.F(2822407)
         sSQL = sSQL & gVar.F(2822543)

         If x.clsDeclaration.CallFrom = gVar.F(38015) Then
            ' Rnd returns a Single in the range [0, 1).
            x.clsDeclaration.DEFECTNO = Rnd()
            sSQL = sSQL & gVar.F(38018) & x.clsDeclaration.DEFECTNO

            Logger.WriteLog(LogCategory.Debug, gVar.F(38023) & sSQL)

            sSQL = CommonCryptoEngine.EncryptSql(sSQL, gVar.F(38056))

            Logger.WriteLog(LogCategory.Debug, gVar.F(38089) & sSQL)
         End If

         dt = x.clsGeneral.getDTfromSQL(sSQL, x.clsDeclaration.CallFrom)
         ' With no rows, GnuID and the inspection fields keep their earlier values.
         If dt.Rows.Count = 0 Then Exit Sub

         x.clsDeclaration.GnuID = dt(0)(gVar.F(1963733)).ToString

         dt = Nothing
         sSQL = ""
         sSQL = sSQL & gVar.F(2822675)
         sSQL = sSQL & gVar.F(2822750)
         sSQL = sSQL & gVar.F(2822819)
         sSQL = sSQL & gVar.F(2822890)
         sSQL = sSQL & gVar.F(2822949)
         sSQL = sSQL & gVar.F(2823022)
         sSQL = sSQL & gVar.F(2823081)
         sSQL = sSQL & gVar.F(2823148)
         sSQL = sSQL & gVar.F(2823209)
         sSQL = sSQL & gVar.F(2823270)
         ' The GnuID from the first query is concatenated directly into this query's text.
         sSQL = sSQL & gVar.F(2823329) & x.clsDeclaration.GnuID
         If x.clsDeclaration.CallFrom = gVar.F(38015) Then
            x.clsDeclaration.DEFECTNO = Rnd()
            sSQL = sSQL & gVar.F(38018) & x.clsDeclaration.DEFECTNO

            Logger.WriteLog(LogCategory.Debug, gVar.F(38023) & sSQL)

            sSQL = CommonCryptoEngine.EncryptSql(sSQL, gVar.F(38056))

            Logger.WriteLog(LogCategory.Debug, gVar.F(38089) & sSQL)
         End If

         dt = x.clsGeneral.getDTfromSQL(sSQL, x.clsDeclaration.CallFrom)
         ' Leaving here keeps the new GnuID but does not update any inspection field.
         If dt.Rows.Count = 0 Then Exit Sub

         x.clsDeclaration.GnuID = dt(0)(gVar.F(1963733)).ToString
         ' ToString turns a DBNull column into an empty string, so Trim never receives Nothing.
         x.clsInspection.sNTNNO = Trim(dt(0)(gVar.F(1963758)).ToString)
         x.clsInspection.sTINNO = Trim(dt(0)(gVar.F(1963791)).ToString)
         x.clsInspection.sNICNO = Trim(dt(0)(gVar.F(1963826)).ToString)
         x.clsInspection.sOffName = Trim(dt(0)(gVar.F(1963847)).ToString)
         x.clsInspection.sInsDesg = Trim(dt(0)(gVar.F(1963884)).ToString)
         x.clsInspection.sOffContactNo = Trim(dt(0)(gVar.F(1963907)).ToString)
         x.clsInspection.sOffEmailID = Trim(dt(0)(gVar.F(1963938)).ToString)
         x.clsInspection.sOffNIMSID = Trim(dt(0)(gVar.F(1963963)).ToString)
      Catch ex As Exception
         ' Any failure, such as a missing column, is shown to the user, and the remaining
         ' assignments are skipped.
         Call clsGeneral.ShowErrorMsg(ex, Me)
      End Try
   End Sub
#End Region

End Class
