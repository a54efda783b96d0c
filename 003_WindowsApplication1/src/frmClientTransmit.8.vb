' Sends the rows checked in the transmit grid as text files and notifies a remote service about
' each one. The transfer handler looks up the database user name, then works row by row: it reads
' an archive code and the row's order data, writes a two-line .OUT file for each returned record,
' copies it and moves it into a per-user Recibidos folder, and sends the file details in a request
' to that service. When a reply starts with "OK", the local files are deleted and the grid row is
' removed. Option Compare Text makes every string comparison here case-insensitive, including the
' "OK" test and the empty-cell checks.
Option Compare Text

Imports System.Text
Imports DevExpress.XtraEditors.Repository
Imports System.Web.UI
Imports DevExpress.XtraEditors
Imports CCMService.Common
Imports DevExpress.XtraReports.UI
Imports DevExpress.Utils

Partial Public Class frmClientTransmit
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Holds the Rnd() value, as a string, that is appended as an SQL comment before a query is
    ''' encrypted. This makes two encryptions of the same query text differ.
    ''' </summary>
    Dim G_VAR As String

    Private Sub cmdJvTransfer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdJvTransfer.Click
        Dim sql As String = ""
        Dim Mensaje As String = ""
        Dim fileName As String
        Dim Archivo As String = ""
        Dim lsUser As String = ""
        Dim N_Pcob As New ArrayList
        Dim i As Integer, IGe As Integer
        Dim lsalm As String = ""
        Dim pcFileOri As String, pcFile As String
        Dim lsdes As String = ""
        Dim ltDt As DataTable
        Dim J As Integer = 0
        Dim lbBorrar As Boolean = False


        ' A blank or missing first cell in row 0 means the grid has nothing to send, so the
        ' handler warns and stops before any database work.
        If grVwTransmit.GetRowCellValue(0, grVwTransmit.Columns(0).FieldName) = "" Then
            XtraMessageBox.Show(Mensaje_44542, MENSAJE_5336 & Me.Text)
            Exit Sub
        End If

        sql = ""
        ' Reads the database user name for the current session. If no row comes back, lsUser stays
        ' empty and the file lines get an empty user field.
        sql = sql & " Select Rtrim(Ltrim(Username))Username from sys.all_users where User_id =Userenv('SESSIONID')"
        If (Encriptar_Datos = "S") Then
            G_VAR = Rnd()
            sql = sql & " -- " & G_VAR
            Logger.WriteLog(5, "Semilla Valor 1: " & sql)
            sql = CommonCryptoEngine.EncryptSql(sql, "MSW")
            Logger.WriteLog(5, "Semilla Valor 2: " & sql)
        End If
        ltDt = GetDatosWhere(sql, Encriptar_Datos)


        If Not ltDt Is Nothing Then
            If ltDt.Rows.Count > 0 Then
                lsUser = ltDt.Rows(0)("Username").ToString()
            End If
        End If



        Try
            Dim sRutaRemot As String
            Dim lsNombreSO As String
            Dim empCode As String
            ' sRutaRemot is a relative folder built from the Windows login name. For the login
            ' "jdoe" it is "jdoe\Recibidos\".
            lsNombreSO = Environ("UserName")
            sRutaRemot = lsNombreSO & "\Recibidos\"
            ' The loop bound is evaluated only once, and rows are deleted inside the loop. The
            ' check on the next line stops the loop once i passes the shrinking RowCount.
            For i = 0 To Me.grVwTransmit.RowCount - 1
                If i >= Me.grVwTransmit.RowCount Then Exit For
                ' The first row with an empty first column ends processing, so any rows after it
                ' are never sent.
                If grVwTransmit.GetRowCellValue(i, grVwTransmit.Columns(0).FieldName).ToString.Trim = "" Then Exit For
                ' Only rows whose CCHK1 check cell holds 1 are transmitted.
                If grVwTransmit.GetRowCellValue(i, CCHK1) = 1 Then
                    pcFileOri = ""
                    lbBorrar = False
                    ltDt = Nothing
                    ' IORDEN is converted implicitly to Integer. A non-numeric value throws, and
                    ' the outer Catch reports the error through P_Error.
                    Dim GeCorrel As Integer = grVwTransmit.GetRowCellValue(i, "IORDEN").ToString.Trim()
                    ltDt = Nothing
                    sql = ""
                    ' Only the first LGEARCH value is used. If the table returns no rows, lsalm
                    ' keeps its value from an earlier row, and it is later sent as L_SUSUARIO.
                    sql = sql & "Select DISTINCT LGEARCH from T_TRANSFIL_GE"
                    If (Encriptar_Datos = "S") Then
                        G_VAR = Rnd()
                        sql = sql & " -- " & G_VAR
                        Logger.WriteLog(5, "Semilla Valor 1: " & sql)
                        sql = CommonCryptoEngine.EncryptSql(sql, "MSW")
                        Logger.WriteLog(5, "Semilla Valor 2: " & sql)
                    End If
                    ltDt = GetDatosWhere(sql, Encriptar_Datos)
                    If Not ltDt Is Nothing Then
                        If ltDt.Rows.Count > 0 Then
                            lsalm = ltDt.Rows(0)("LGEARCH").ToString().Trim
                        End If
                    End If

                    ltDt = Nothing

                    sql = ""
                    ' Builds the query for the row's order number (GeCorrel). Each record it
                    ' returns produces one output file in the inner loop.
                    sql = sql & " Select  Distinct Hosp_gral as Hosp,Hosp.Hosp as CodHosp,SubStr(INSTITUCION,1,50)as HospDesc,DetalleAnexo as ARchivo1,TNANexoadic as Archivo2"
                    sql = sql & " from T_trans_recep Hosp"
                    sql = sql & ""
                    sql = sql & " and Orden=" & CStr(GeCorrel) & ""
                    sql = sql & "" & CStr(GeCorrel) & ""
                    sql = sql & ""
                    sql = sql & ""
                    sql = sql & ""
                    sql = sql & ""
                    sql = sql & "" & CStr(GeCorrel) & ""
                    sql = sql & "" & CStr(GeCorrel) & ""

                    If (Encriptar_Datos = "S") Then
                        G_VAR = Rnd()
                        sql = sql & " -- " & G_VAR
                        Logger.WriteLog(5, "Semilla Valor 1: " & sql)
                        sql = CommonCryptoEngine.EncryptSql(sql, "MSW")
                        Logger.WriteLog(5, "Semilla Valor 2: " & sql)
                    End If
                    ltDt = GetDatosWhere(sql, Encriptar_Datos)


                    If Not ltDt Is Nothing Then
                        If ltDt.Rows.Count > 0 Then
                            For J = 0 To ltDt.Rows.Count - 1
                                empCode = ltDt.Rows(J)("Hosp").ToString.Trim
                                Archivo = ltDt.Rows(J)("ARchivo1").ToString.Trim
                                ' For LTHABIT "H01" and Archivo "AB", rutaEnvio_BK is
                                ' "\H01AB.OUT", and lsdes and pcFileOri are that path under
                                ' LSEMPRESA_DATOS.
                                Dim rutaEnvio_BK As String = "\" & Me.grVwTransmit.GetRowCellValue(i, "LTHABIT").ToString.Trim & Archivo & ".OUT"
                                lsdes = LSEMPRESA_DATOS & "\" & Me.grVwTransmit.GetRowCellValue(i, "LTHABIT").ToString.Trim & Archivo & ".OUT"
                                pcFileOri = LSEMPRESA_DATOS & "\" & Me.grVwTransmit.GetRowCellValue(i, "LTHABIT").ToString.Trim & Archivo & ".OUT"

                                If System.IO.File.Exists(pcFileOri) Then Kill(pcFileOri)
                                sql = ""
                                sql = sql & " Select IORDENFIL IOrden from T_TRANSFIL_DE  a "
                                ' Single quotes are doubled so that the codes stay inside their
                                ' SQL string literals.
                                sql = sql & " where LTHABIT='" & empCode.Replace("'", "''") & "'"
                                ' Matches on the first two characters of LGEARCH against the file
                                ' code.
                                sql = sql & " and substr(LGEARCH,1,2)='" & Archivo.Replace("'", "''") & "'"

                                If (Encriptar_Datos = "S") Then
                                    G_VAR = Rnd()
                                    sql = sql & " -- " & G_VAR
                                    Logger.WriteLog(5, "Semilla Valor 1: " & sql)
                                    sql = CommonCryptoEngine.EncryptSql(sql, "MSW")
                                    Logger.WriteLog(5, "Semilla Valor 2: " & sql)
                                End If
                                Dim ltDt_D As DataTable = GetDatosWhere(sql, Encriptar_Datos)


                                If Not ltDt_D Is Nothing Then
                                    If ltDt_D.Rows.Count > 0 Then
                                        ' The sequence number comes from the first matching row,
                                        ' or defaults to 1 when nothing matches. If the query
                                        ' itself returns Nothing, IGe keeps its previous value.
                                        IGe = ltDt_D.Rows(0)("IOrden").ToString.Trim
                                    Else
                                        IGe = 1
                                    End If
                                End If
                                ltDt_D = Nothing


                                ' The writer targets the same path as pcFileOri and overwrites it
                                ' (append False), using the system's default ANSI encoding.
                                Dim wr As New IO.StreamWriter(LSEMPRESA_DATOS & "" & rutaEnvio_BK, False, System.Text.Encoding.Default)
                                Try
                                Dim lins As String = ""
                                ' The line starts with a backslash, the company code padded to
                                ' five characters and the sequence zero-padded to seven. For "AB"
                                ' and 12 that gives "\AB   0000012 ".
                                lins = lins & "\" & empCode.PadRight(5, " "c) & IGe.ToString.PadLeft(7, "0"c) & " "
                                lins = lins & ltDt.Rows(J)("Archivo2") + " "
                                lins = lins & ltDt.Rows(J)("CodHosp").ToString.Trim & " "
                                lins = lins & ""
                                lins = lins & " "
                                lins = lins & ltDt.Rows(J)("HospDesc").ToString.Trim & " "
                                lins = lins & ""
                                lins = lins & lsUser & " "
                                lins = lins & Format(ltDt.Rows(J)("DFECH_ENV"), "MM/dd/yyyy") & " "
                                lins = lins & ""
                                lins = lins & UCase(ltDt.Rows(J)("LNumTrans").ToString) & " "
                                lins = lins & "   "
                                wr.WriteLine(lins)

                                ' The second line repeats the first, except that the user name is
                                ' replaced by the LTCodigoSO value.
                                lins = ""
                                lins = lins & "\" & empCode.PadRight(5, " "c) & IGe.ToString.PadLeft(7, "0"c) & " "
                                lins = lins & ltDt.Rows(J)("Archivo2") + " "
                                lins = lins & ltDt.Rows(J)("CodHosp").ToString.Trim & " "
                                lins = lins & ""
                                lins = lins & " "
                                lins = lins & ltDt.Rows(J)("HospDesc").ToString.Trim & " "
                                lins = lins & ""
                                lins = lins & ltDt.Rows(J)("LTCodigoSO").ToString.Trim & " "
                                lins = lins & Format(ltDt.Rows(J)("DFECH_ENV"), "MM/dd/yyyy") & " "
                                lins = lins & ""
                                lins = lins & UCase(ltDt.Rows(J)("LNumTrans").ToString) & " "
                                lins = lins & "   "
                                wr.WriteLine(lins)
                                Finally
                                wr.Close()
                                End Try
                                pcFileOri = lsdes
                                ' pcFile is where the file ends up in the Recibidos folder. Any
                                ' old copy is deleted first so that the move does not collide with
                                ' it.
                                pcFile = sRutaRemot & "" & Me.grVwTransmit.GetRowCellValue(i, "LTHABIT").ToString.Trim & Archivo & ".OUT"

                                If System.IO.File.Exists(pcFile) Then Kill(pcFile)

                                ' If CopyFiles or MoveFiles returns False, the whole handler exits
                                ' and any later rows and records stay unsent.
                                If Not CopyFiles(LSEMPRESA_DATOS, "" & rutaEnvio_BK) Then
                                    Exit Sub
                                End If

                                If Not MoveFiles(sRutaRemot, rutaEnvio_BK) Then
                                    Exit Sub
                                End If


                                fileName = Me.grVwTransmit.GetRowCellValue(i, "LTHABIT").ToString.Trim & Archivo & ".OUT"
                                ' Each entry is a key name with its value appended directly, with
                                ' no separator. For example, "L_GEARCH" plus "AB" gives
                                ' "L_GEARCHAB".
                                N_Pcob = New ArrayList
                                With N_Pcob
                                    .Add("ENVIO_CAR")
                                    .Add("CCOD_EMP" & Me.grVwTransmit.GetRowCellValue(i, "LTHABIT").ToString)
                                    .Add("LNUMTRANS" & Me.grVwTransmit.GetRowCellValue(i, "IORDEN").ToString)
                                    .Add("L_GEARCH" & Archivo)
                                    .Add("CRUTA" & L_RUTArchivos)
                                    .Add("LGEARCH" & fileName)
                                    .Add("L_SUSUARIO" & lsalm)
                                End With
                                Mensaje = clsLd.Ten.Fs_Crea_Sql("select * from dual", N_Pcob, pc_Host_name, pc_Host_Puerto, pc_Host_Bd(0), 1L)
                                ' The first two characters of the reply are a status code. Only
                                ' the text after them is shown, together with the file code.
                                XtraMessageBox.Show(Mid(Mensaje, 3) & vbCrLf & " Código de Empresa : " & Archivo, MENSAJE_5336 & Me.Text)
                                ' On an "OK" reply, both the moved copy and the local original are
                                ' deleted, and the row is marked for removal. A single successful
                                ' record is enough to remove the row.
                                If Mensaje.ToString().Substring(0, 2) = "OK" Then
                                    lbBorrar = True
                                    Kill(pcFile)
                                    Kill(pcFileOri)
                                End If
                            Next
                        End If
                    End If
                    If lbBorrar Then
                        ' After the row is deleted, the next row shifts into index i. Decrementing
                        ' i makes the loop revisit that index instead of skipping the row.
                        grVwTransmit.DeleteRow(i)
                        i -= 1
                    End If
                End If
            Next i

        Catch ex As Exception
            P_Error(ex, Me)
        End Try
    End Sub

    Private Sub Me_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.SizeChanged
        ' When this form is maximized, the logo and motto controls on frmMenu are pushed behind
        ' other controls.
        If Me.WindowState = FormWindowState.Maximized Then
            With frmMenu
                .PicApexLogo.SendToBack()
                .PnlCntrApexlogo.SendToBack()
                .lblapexMoto.SendToBack()
                .PnlApexMoto.SendToBack()
            End With
        End If
    End Sub
End Class
