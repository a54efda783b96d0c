' Loads a client picked through a hidden navigator into the name-change form, and writes the typed
' new names to two text files. FillDnanddisplay fills DtNameChange and binds it to DNFillDisplay.
' Each navigator click picks a row and passes its first column to FillClientDetails. That method
' clears the old-name boxes, reads the client's basic record, sets ClientRefNo and the other
' shared fields, and then refreshes the grids through FillGridGridView. createfile reads those
' fields and the form's new-name boxes, so a client must be loaded first; Option Compare Text
' makes the navigator's button-name matching case-insensitive.
Option Compare Text

Imports System.IO
Imports System.Data.OleDb
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraPrinting
Imports System.ComponentModel
Imports TORVEDOR
Imports LDCCMPAN
Imports LDCCMUCC


Partial Public Class frmNameChangedDetails
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

#Region " Windows Form Designer generated code "

#End Region

#Region " Name Change "
    ''' <summary>
    ''' FillClientDetails fills these, and createfile reads them; strFilePath holds file text rather
    ''' than a path and is rebuilt on every createfile call.
    ''' </summary>
    Dim strLodgingDate, strComments, strShowDate, strFolder, strFileName, strFileNameSha, strFilePath As String
    ''' <summary>
    ''' ClientRefNo keys both file names and every grid load; as an Integer field it stays 0 until a
    ''' client row is read.
    ''' </summary>
    Dim intAcType, ClientRefNo As Integer
    Dim ClientCode As String
    ''' <summary>
    ''' Supplies the SQL strings that DsVoucher_GetData runs; if it is Nothing, both loaders fail
    ''' into callError.
    ''' </summary>
    Dim objDP As TORVEDOR.clsClientMaster


    Private Sub createfile()
        Try
            Dim sInword As String = ""
            ' With the trailing underscore, ClientRefNo 42 gives AC_Name_frm_42_ then the
            ' dd-MM-yyyy date and another underscore, with no extension, so a second save on the
            ' same day replaces the file.
            strShowDate = Format(Now(), "dd-MM-yyyy") & "_"
            strFileName = ClientRefNo & "_" & strShowDate
            sInword = CompanyPath & "\AC_Name_frm_" & strFileName
            If System.IO.File.Exists(sInword) = True Then Kill(sInword)
            ' False overwrites instead of appending, and Encoding.Default writes in the system's
            ' ANSI code page.
            Dim sw As StreamWriter = New StreamWriter(sInword, False, System.Text.Encoding.Default)
            strFilePath = ""
            ' Nine trimmed values, one per line, are written in a fixed order: LD first, middle
            ' and last; CDSL first, middle, last and reason; NSDL name and reason. An empty box
            ' still gives an empty line, so only the order marks each value and must be kept when
            ' fields change.
            strFilePath &= ctxtldfirstnewname.Text.ToString.Trim & ControlChars.CrLf
            strFilePath &= ctxtldmiddlenamenew.Text.ToString.Trim & ControlChars.CrLf
            strFilePath &= ctxtldlastnamenew.Text.ToString.Trim & ControlChars.CrLf
            strFilePath &= ctxtcdslfirstnamenew.Text.ToString.Trim & ControlChars.CrLf
            strFilePath &= ctxtcdslMiddlenamenew.Text.ToString.Trim & ControlChars.CrLf
            strFilePath &= ctxtcdsllastnamenew.Text.ToString.Trim & ControlChars.CrLf
            strFilePath &= ctxtcdslreasoncodenew.Text.ToString.Trim & ControlChars.CrLf
            strFilePath &= ctxtnsdlnewfirstname.Text.ToString.Trim & ControlChars.CrLf
            strFilePath &= ctxtnsdlreasoncodenew.Text.ToString.Trim & ControlChars.CrLf

            ' strFilePath already ends in CrLf and WriteLine adds another, so a blank line sits
            ' before the =EOI marker.
            sw.WriteLine(strFilePath)
            sw.WriteLine("=EOI")
            sw.Close()


            Dim sInword_sha As String = ""
            ' _sha_flag goes between the reference and the date, for example 42_sha_flag followed
            ' by the date, so the two files share the date part but never the same name.
            strFileNameSha = ClientRefNo & "_sha_flag" & strShowDate
            sInword_sha = "\AC_Name_frm_" & strFileNameSha
            If System.IO.File.Exists(sInword_sha) = True Then Kill(sInword_sha)
            sw = New StreamWriter(CompanyPath & sInword_sha, False, System.Text.Encoding.Default)
            strFilePath = ""

            ' Sixteen values: for the first, second and third holders in turn, the PAN first,
            ' middle and last names and then the full PAN name box, followed by the second- and
            ' third-holder residency values for CDSL and then for NSDL.
            strFilePath &= ctxtfhfnameaspannew.Text.ToString.Trim & ControlChars.CrLf
            strFilePath &= ctxtfhmnameaspannew.Text.ToString.Trim & ControlChars.CrLf
            strFilePath &= ctxtfhlnameaspannew.Text.ToString.Trim & ControlChars.CrLf
            strFilePath &= ctxtldnameasperPANnew.Text.ToString.Trim & ControlChars.CrLf
            strFilePath &= ctxtshfnameaspannew.Text.ToString.Trim & ControlChars.CrLf
            strFilePath &= ctxtshmnameaspannew.Text.ToString.Trim & ControlChars.CrLf
            strFilePath &= ctxtshlnameaspannew.Text.ToString.Trim & ControlChars.CrLf
            strFilePath &= ctxtldshnameasperPANnew.Text.ToString.Trim & ControlChars.CrLf
            strFilePath &= ctxtthfnameaspannew.Text.ToString.Trim & ControlChars.CrLf
            strFilePath &= ctxtthmnameaspannew.Text.ToString.Trim & ControlChars.CrLf
            strFilePath &= ctxtthlnameaspannew.Text.ToString.Trim & ControlChars.CrLf
            strFilePath &= ctxtldthnameasperPANnew.Text.ToString.Trim & ControlChars.CrLf
            strFilePath &= ctxtshcdslresnew.Text.ToString.Trim & ControlChars.CrLf
            strFilePath &= ctxtthcdslresnew.Text.ToString.Trim & ControlChars.CrLf
            strFilePath &= ctxtshnsdlresnew.Text.ToString.Trim & ControlChars.CrLf
            strFilePath &= ctxtthnsdlresnew.Text.ToString.Trim & ControlChars.CrLf
            sw.WriteLine(strFilePath)
            sw.WriteLine("=EOI")
            sw.Close()


        Catch ex As Exception
            ' An exception after the first file is opened skips everything after it, so the second
            ' file may not be written.
            callError(ex, Me)
        End Try

    End Sub


    ''' <summary>
    ''' Holds the rows behind the navigator; the click handler indexes it directly, so
    ''' FillDnanddisplay must have filled it first.
    ''' </summary>
    Dim DtNameChange As DataTable

    Private Sub FillDnanddisplay()
        Try
            Dim strq As String = ""

            strq = objDP.getfilldnanddisplay(CommonModule.CompCode, 1, CommonModule.LeftA)
            DtNameChange = DsVoucher_GetData(strq, CommonModule.LeftA)
            ' The navigator is bound only when rows come back; otherwise it keeps whatever
            ' DataSource it had.
            If DtNameChange IsNot Nothing Then
                If DtNameChange.Rows.Count > 0 Then
                    DNFillDisplay.DataSource = DtNameChange.DefaultView
                End If
            End If

            ' Hidden in every case, including when no rows were bound.
            DNFillDisplay.Visible = False
        Catch ex As Exception
            callError(ex, Me)
        End Try
    End Sub


    Private Sub DNFillDisplay_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.NavigatorButtonClickEventArgs) Handles DNFillDisplay.ButtonClick
        Dim I As Integer
        Try
            I = DNFillDisplay.Position
            Select Case e.Button.ButtonType.ToString
                Case "First"
                    I = 0

                Case "Last"
                    I = DtNameChange.Rows.Count - 1
                Case "Next"
                    I = I + 1
                Case "Prev"
                    I = I - 1
            End Select
            ' With 5 rows, Next at position 4 gives 5 and Prev at 0 gives -1, and both fail this
            ' check, so nothing loads; an empty table gives Last = -1, which is skipped too.
            If I >= 0 And I <= DtNameChange.Rows.Count - 1 Then
                ' Column 0 of the navigator table is taken as the client code.
                FillClientDetails(DtNameChange.Rows(I)(0).ToString())
            End If
        Catch ex As Exception
            callError(ex, Me)
        End Try

    End Sub

    Private Sub FillClientDetails(ByVal ClientCode As String)
        Dim strq As String = ""
        Dim strqq As String = ""
        Dim DtClientDetail As New DataTable
        Try
            ' Only these boxes are cleared; apart from the four residency ones, the new-name boxes
            ' that createfile writes keep their text when another client is loaded.
            ctxtldfirstname.Text = ""
            ctxtldmidlename.Text = ""
            ctxtldlastname.Text = ""
            ctxtcdslfirstname.Text = ""
            ctxtcdslmiddlename.Text = ""
            ctxtcdsllastname.Text = ""
            ctxtfhfnameaspan.Text = ""
            ctxtfhmnameaspan.Text = ""
            ctxtfhlnameaspan.Text = ""
            ctxtldnameasperPAN.Text = ""
            ctxtshfnameaspan.Text = ""
            ctxtshmnameaspan.Text = ""
            ctxtshlnameaspan.Text = ""
            ctxtldshnameasperPAN.Text = ""
            ctxtthfnameaspan.Text = ""
            ctxtthmnameaspan.Text = ""
            ctxtthlnameaspan.Text = ""
            ctxtldthnameasperPAN.Text = ""
            ctxtshcdslreold.Text = ""
            ctxtshcdslresnew.Text = ""
            ctxtthcdslresnew.Text = ""
            ctxtththcdslresold.Text = ""
            ctxtshnsdlresnew.Text = ""
            ctxtshnsdlresold.Text = ""
            ctxtthnsdlresnew.Text = ""
            ctxtthnsdlresold.Text = ""
            strq = objDP.getclientbasicdetails(CommonModule.CompCode, 2, ClientCode, 0, CommonModule.LeftA)
            DtClientDetail = DsVoucher_GetData(strq, CommonModule.LeftA)

            ' If no row matches, the boxes stay cleared, but ClientRefNo and ClientCode keep the
            ' previous client's values.
            If DtClientDetail.Rows.Count > 0 Then

                ' Me is needed because the parameter shadows the field of the same name.
                Me.ClientCode = ClientCode
                ' CInt throws on a non-numeric dblSrNo, and callError then reports it, leaving the
                ' remaining boxes cleared and ClientRefNo unchanged.
                ClientRefNo = CInt(DtClientDetail.Rows(0).Item("dblSrNo").ToString())
                ctxtclientcode.Text = (DtClientDetail.Rows(0).Item("Acno").ToString())
                ctxtClientName.Text = (DtClientDetail.Rows(0).Item("LongName").ToString())
                ' TypeNumber is set as both the lookup's EditValue and its Text, and intAcType
                ' below takes it through an implicit conversion.
                leAcType.EditValue = (DtClientDetail.Rows(0).Item("TypeNumber"))
                leAcType.Text = (DtClientDetail.Rows(0).Item("TypeNumber"))

                ctxtclientcode.Enabled = False
                ctxtClientName.Enabled = False
                leAcType.Enabled = False
                chkTransmittoDP.Checked = True
                intAcType = ((DtClientDetail.Rows(0).Item("TypeNumber")))
                strLodgingDate = (DtClientDetail.Rows(0).Item("sInword").ToString.Trim())
                barStaticItemfrmInwardDate.Caption = ((DtClientDetail.Rows(0).Item("nInwardSerial")))
                strComments = (DtClientDetail.Rows(0).Item("strComments").ToString.Trim())
                strFolder = (DtClientDetail.Rows(0).Item("sFolder").ToString.Trim())
                ctxtLdCode.Text = Trim(DtClientDetail.Rows(0).Item("LDCode").ToString())
                ctxtCdslBoId.Text = Trim(DtClientDetail.Rows(0).Item("CdslBoId").ToString())
                ctxtNsdlBoId.Text = Trim(DtClientDetail.Rows(0).Item("NsdlBoId").ToString())
                cTxtLdStatus.Text = Trim(DtClientDetail.Rows(0).Item("LDSTATUS").ToString())
                cTxtCdslStatus.Text = Trim(DtClientDetail.Rows(0).Item("CDSLSTATUS").ToString())
                cTxtNsdlStatus.Text = Trim(DtClientDetail.Rows(0).Item("NSDLSTATUS").ToString())
                stbarstatus.Caption = Trim(DtClientDetail.Rows(0).Item("strComments").ToString())

                ' Runs last because every grid load reads the ClientRefNo set above.
                FillGridGridView()

            End If
        Catch ex As Exception
            callError(ex, Me)
        End Try
    End Sub
    Private Sub FillGridGridView()
        ' Five grids are keyed by the same ClientRefNo and loaded in sequence; an exception
        ' escaping one reaches FillClientDetails's handler, and the grids after it are not loaded.
        FillGridDetail(ClientRefNo)
        FillGridPAN(ClientRefNo)
        FillGridCDSLResident(ClientRefNo)
        FillGridNSDLResident(ClientRefNo)
        FillGridCDSLNonResident(ClientRefNo)
    End Sub


#End Region

End Class
