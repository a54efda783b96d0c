' Loads one client's record and POA matrix into this form once a client code is entered. When the
' client code box is validated, GetClientDetails runs the mode 7 query, fills the fields and locks
' them, then calls getpoadetails with the loaded id. getpoadetails runs the mode 8 query, fills
' the POA fields, and then calls RetClientdetailsshow and Checkoptimal. The account type lookup is
' filled separately, when its control handle is created. Option Compare Text makes every string
' comparison here ignore case, including the setup status checks.
Option Compare Text

Imports DevExpress.XtraEditors.Controls
Imports DevExpress.Spreadsheet
Imports DevExpress.XtraSpreadsheet
Imports System.Data.OleDb
Imports System.Text
Imports DevExpress.Utils
Imports TORVEDOR
Imports System.Reflection

Partial Public Class frmPOAmodification
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

    ''' <summary>
    ''' Holds the table from the most recent mode 8 query; each getpoadetails call replaces it, even
    ''' when the query returns no rows.
    ''' </summary>
    Dim cmLDcodedsRecon As DataTable
    Dim cmClientname As String
    ''' <summary>
    ''' Set from the first row of the client query, then used as the id for the POA query and again
    ''' by Checkoptimal.
    ''' </summary>
    Dim intId As Integer
    Dim cmInwardDatecdsl As String
    Dim cmSetupStatusCdsl As String
    Dim InsBr As Integer
    Dim cmClientcode As String
    Dim objclsMod As clsModification
    Dim objclsMaster As clsMasterLookup

    ''' <summary>
    ''' The parameter hides the field of the same name, so the field is written through Me only
    ''' after a row is found.
    ''' </summary>
    Private Sub GetClientDetails(ByVal cmClientcode As String)
        Dim QueryStr1 As String = ""
        Dim Result1 As String = ""
        Dim cmClientDetailstable As New DataTable
        Try
            QueryStr1 = objclsMod.getPOAmodification(intBrCode, 7, "", "", cmClientcode, intHOCode, 1, _
                                                                usrLogin.convertDateTimeSERVERFORMAT("1092762", "1092823"), "", False, Exits_on_HOBR)
            cmClientDetailstable = ComXLS.CustomDs(QueryStr1, Rslt1snd, msrchar, StrucDB(0), Result1, Exits_on_HOBR)
            ' When the query finds no rows, nothing is changed: the fields and the previously
            ' loaded client stay as they were, and the POA details are not reloaded.
            If cmClientDetailstable.Rows.Count > 0 Then
                Me.cmClientcode = cmClientcode
                intId = cmClientDetailstable.Rows(0)("1920002").ToString()
                InsBr = cmClientDetailstable.Rows(0)("1813057")
                cmClientname = cmClientDetailstable.Rows(0)("808375").ToString().Trim()
                barStaticItemfrmInwardDate.Caption = cmClientDetailstable.Rows(0)("1891570")
                cmInwardDatecdsl = cmClientDetailstable.Rows(0)("1890731").ToString().Trim()
                cmSetupStatusCdsl = cmClientDetailstable.Rows(0)("1920041").ToString().Trim()
                ctxtclientcode.Text = cmClientDetailstable.Rows(0)("1919912").ToString()
                ctxtClientName.Text = cmClientDetailstable.Rows(0)("1886375").ToString()
                leAcType.EditValue = cmClientDetailstable.Rows(0)("1813057")

                cTxtLdStatus.Text = Trim(cmClientDetailstable.Rows(0)("1920161").ToString)
                cTxtCdslStatus.Text = Trim(cmClientDetailstable.Rows(0)("1920180").ToString)
                cTxtNsdlStatus.Text = Trim(cmClientDetailstable.Rows(0)("1920203").ToString)

                ' Locking these fields after a load also keeps the client code box from taking
                ' focus again, so Validated does not fire a second load.
                ctxtclientcode.Enabled = False
                ctxtClientName.Enabled = False
                leAcType.Enabled = False

                ctxtLdCode.Text = Trim(cmClientDetailstable.Rows(0)("1923937").ToString)
                ctxtCdslBoId.Text = Trim(cmClientDetailstable.Rows(0)("1920095").ToString)
                ctxtNsdlBoId.Text = Trim(cmClientDetailstable.Rows(0)("1920128").ToString)

                ' Because of Option Compare Text, a value such as "alloted" also matches here; any
                ' other status leaves the caption as it was.
                If cmSetupStatusCdsl = "ALLOTED" Then
                    stbarstatus.Caption = "ALLOTED"
                ElseIf cmSetupStatusCdsl = "NEW" Then
                    stbarstatus.Caption = "NEW"
                ElseIf cmSetupStatusCdsl = "VERIFIED" Then
                    stbarstatus.Caption = "VERIFIED"
                End If
                'Added to get poa matrix
                getpoadetails(intId)
            End If
        Catch ex As Exception
            usrLogin.ExceptionDetails(ex, Me)
        End Try
    End Sub


    ''' <summary>
    ''' Only a maximized form pushes the menu form's logo and motto controls behind their siblings;
    ''' the other window states change nothing.
    ''' </summary>
    Private Sub frmPOAmodification_SizeChanged(sender As Object, e As EventArgs) Handles Me.SizeChanged
        Try
            If Me.WindowState = FormWindowState.Maximized Then
                With frmMenu
                    .PicApexLogo.SendToBack()
                    .PnlCntrApexlogo.SendToBack()
                    .lblapexMoto.SendToBack()
                    .PnlApexMoto.SendToBack()
                End With
            ElseIf Me.WindowState = FormWindowState.Minimized Or Me.WindowState = FormWindowState.Normal Then
                With frmMenu
                End With
            End If
        Catch ex As Exception
            usrLogin.ExceptionDetails(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' The DataSource check makes setup run only once, so a recreated handle does not add the two
    ''' columns a second time.
    ''' </summary>
    Private Sub leAcType_HandleCreated(sender As Object, e As EventArgs) Handles leAcType.HandleCreated
        Dim sQueryStr As String = ""
        Dim result As String = ""
        Try

            If leAcType.Properties.DataSource Is Nothing Then
                sQueryStr = sQueryStr & objclsMaster.getAccounttype(intBrCode, 1, Exits_on_HOBR)
                leAcType.Properties.DataSource = ComXLS.CustomDs(sQueryStr, Rslt1snd, msrchar, StrucDB(0), result, Exits_on_HOBR).DefaultView
                With leAcType.Properties
                    .TextEditStyle = TextEditStyles.HideTextEditor
                    .SearchMode = SearchMode.AutoComplete
                    ' The first column is the text shown; the second supplies EditValue and is
                    ' hidden just below.
                    .Columns.Add(New LookUpColumnInfo("1813009", 20, "1920957"))
                    .Columns.Add(New LookUpColumnInfo("1374546", 10, "1920972"))
                    .DisplayMember = "1813009"
                    .ValueMember = "1374546"
                    .Columns("1374546").Visible = False
                    .ShowPopupShadow = False
                End With
            End If

        Catch ex As Exception
            usrLogin.ExceptionDetails(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Validated fires only after focus leaves the box and validation succeeds; sender.Text is read
    ''' late-bound from whichever control raised the event.
    ''' </summary>
    Private Sub ctxtclientcode_Validated(sender As Object, e As EventArgs) Handles ctxtclientcode.Validated

        cmClientcode = sender.Text
        GetClientDetails(cmClientcode)

    End Sub
    ' POA matrix details
    Private Sub getpoadetails(ByVal idloc As Integer)
        ' Fills the POA matrix fields for the given client id, then hands off to
        ' RetClientdetailsshow and Checkoptimal.
        Dim FinalValue As Integer = 0
        Dim QueryStr1 As String = ""
        Dim Result1 As String = ""
        Dim pTable1 As DataTable
        Dim op As New LDcommonFunctions
        Dim lnoc As Integer
        Try
            ' Mode 8 is keyed only by idloc; the client code and date arguments are left empty.
            QueryStr1 = objclsMod.getPOAmodification(intBrCode, 8, "", "", "", "", "", "", idloc, False, Exits_on_HOBR)
            cmLDcodedsRecon = ComXLS.CustomDs(QueryStr1, Rslt1snd, msrchar, StrucDB(0), Result1, Exits_on_HOBR)
            pTable1 = cmLDcodedsRecon
            ' A Nothing result ends the method before RetClientdetailsshow and Checkoptimal, but a
            ' table with zero rows skips only the field fill and still reaches both calls.
            If Not cmLDcodedsRecon Is Nothing Then
                If pTable1.Rows.Count > 0 Then
                    ' A failure while reading a column is reported without passing the form, and
                    ' the method then exits, so the follow-up calls are skipped.
                    Try
                        ctxtcdslpoagpabpaflag.Text = pTable1.Rows(0)("2310118").ToString.Trim
                        ctxtcdslpoaoperatoracflag.Text = pTable1.Rows(0)("2310141").ToString.Trim
                        ctxtcdslpoaoremarks.Text = pTable1.Rows(0)("2136629").ToString.Trim
                        ctxtcdslsetuppoaid.Text = pTable1.Rows(0)("2310182").ToString.Trim
                        ctxtcdslpoaid.Text = pTable1.Rows(0)("2308387").ToString.Trim
                        newidpoamx = pTable1.Rows(0)("2311064").ToString.Trim

                    Catch ex As Exception
                        usrLogin.ExceptionDetails(ex)
                        Exit Sub
                    End Try
                End If
            Else
                Exit Sub
            End If
            ' This clears only the local reference; cmLDcodedsRecon still holds the same table.
            pTable1 = Nothing
            RetClientdetailsshow(idloc)

            ' Depends on the client code box and intId having been filled by GetClientDetails
            ' before this call.
            Checkoptimal(ctxtclientcode.Text.ToString().Trim(), intId, "1852148", "")
        Catch ex As Exception
            ' lnoc stays 0 unless the pattern is found in the stack trace at an index above 0.
            If System.Text.RegularExpressions.Regex.IsMatch(ex.StackTrace, "68461", System.Text.RegularExpressions.RegexOptions.None, TimeSpan.FromSeconds(1)) Then
                If Val(System.Text.RegularExpressions.Regex.Match(ex.StackTrace, "68461", System.Text.RegularExpressions.RegexOptions.None, TimeSpan.FromSeconds(1)).Index) > 0 Then
                    ' The pattern is 5 characters long, so skipping 6 also drops the character
                    ' right after it. The leading digits of the stack trace from that point are
                    ' then converted to Integer.
                    lnoc = CInt(Val(System.Text.RegularExpressions.Regex.Match(ex.StackTrace.Substring(System.Text.RegularExpressions.Regex.Match(ex.StackTrace, "68461", System.Text.RegularExpressions.RegexOptions.None, TimeSpan.FromSeconds(1)).Index + 6), "^\s*\d{0,9}", System.Text.RegularExpressions.RegexOptions.None, TimeSpan.FromSeconds(1)).Value))
                End If
            End If
            ' The message joins the exception text, this method's name from reflection, and lnoc,
            ' which is 0 when no number was extracted.
            DevExpress.XtraEditors.XtraMessageBox.Show(Me, "67298" + ex.Message + "1099061" + System.Reflection.MethodBase.GetCurrentMethod().Name + "67344" & lnoc, "3656295")
        Finally
        End Try

    End Sub
End Class
