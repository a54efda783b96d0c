' Looks up one client-master row through a caller-supplied filter clause and spreads the result
' into form fields and shared globals. The column list depends on the logged-in user's company
' code or sub-broker flag, and the SQL is encrypted first when encryption is switched on. When a
' row is found, its client id and common number are copied out. When no row is found, the grid
' lookups are reset and those values are cleared. A nonzero common number then triggers a refresh
' of the general-info controls, followed by a detail load for that number. Option Compare Text
' makes every string "=" here case-insensitive.
Option Compare Text

Imports System.Data.OleDb
Imports System.Environment
Imports DevExpress.XtraBars
Imports System.Web.UI.WebControls
Imports System.Runtime.InteropServices
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.Utils.Menu
Imports System.Drawing.Design
Imports DevExpress.Utils
Imports DevExpress.LookAndFeel
Imports LdSchil
Imports System.ServiceModel
Imports CCMService.Common
Imports CCMService.Entity
Imports System.Text.Json
Imports System.Net.Http
Imports Renci.SshNet


Partial Public Class FrmClientMaster_New
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Holds the result of the latest lookup; it is disposed at the end of loadPopData, so no other
    ''' code should read it afterwards.
    ''' </summary>
    Dim mdttable1 As System.Data.DataTable
    ''' <summary>
    ''' Client id from the first returned row, or empty when the lookup finds nothing.
    ''' </summary>
    Dim mstrcommonclientid As String
    ''' <summary>
    ''' Reset to False on every load; nothing in this method sets it back to True.
    ''' </summary>
    Dim mlgcommonpincode As Boolean
    ''' <summary>
    ''' mstrname is appended verbatim after the table name, so it must be a complete clause such as
    ''' a WHERE condition, or empty to read the whole table; only the first row is used either way.
    ''' </summary>
    Private Sub loadPopData(Optional ByVal mstrname As String = "", Optional ByVal blockallcontrol As Boolean = False, Optional ByVal alltrans As Boolean = False)
        Dim intclientnumber As Integer = 0
        Dim intclientserialnumber As Integer = 0
        Dim intjoint1serial As Integer = 0
        Dim intjoint2serial As Integer = 0
        Dim objComm As New LDcommonFunctions
        Dim strClientName As String = ""
        Dim strBoid As String = ""
        Dim strRefid As String = ""
        Dim strQuery As String = ""
        mlgcommonpincode = False
        Try
            ' Branches are tested in order and the first match wins. A sub-broker user with
            ' company code 1508930 takes the sub-broker branch, which selects the same columns
            ' anyway.
            If CColled.gblUserColl(gCounter).Usercomcd = "1400955" Or CColled.gblUserColl(gCounter).Usercomcd = "1384340" Then
                strRefid = String.Empty

                strRefid = strRefid & " Select clientid,clientspousename,clientsonname,"
                strRefid = strRefid & " clientserno,refno,joint2name,joint1serno,joint2serno,"
                strQuery = strRefid & " mnpcommonno from acmisclientmaster  " & mstrname

            ElseIf CColled.gblUserColl(gCounter).Usercomcd = "1149475" Then
                strRefid = String.Empty

                ' This branch adds the company address, city, phone and pincode columns to the
                ' common set.
                strRefid = strRefid & " Select clientid,clientcoaddress, clientcocity, clientcooffphoneno, clientcopincode,"
                strRefid = strRefid & " clientspousename,clientsonname,"
                strRefid = strRefid & " clientserno,refno,joint2name,joint1serno,joint2serno,"
                strQuery = strRefid & " mnpcommonno from acmisclientmaster  " & mstrname

            ElseIf CColled.gblUserColl(gCounter).Usersubbrokercheck = True Then
                strQuery = String.Empty
                strQuery = strQuery & " Select clientid, clientco, clientspousename,clientsonname,"
                strQuery = strQuery & " clientserno,refno,joint2name,joint1serno,joint2serno,"
                strQuery = strQuery & " mnpcommonno from acmisclientmaster  " & mstrname

            ElseIf CColled.gblUserColl(gCounter).Usercomcd = "1508930" Then
                strRefid = String.Empty

                strRefid = strRefid & " Select clientid, clientco, clientspousename,clientsonname,"
                strRefid = strRefid & " clientserno,refno,joint2name,joint1serno,joint2serno,"
                strQuery = strRefid & " mnpcommonno from acmisclientmaster  " & mstrname
            Else
                strQuery = String.Empty

                strQuery = strQuery & " Select clientid,clientspousename,clientsonname,"
                strQuery = strQuery & " clientserno,refno,joint2name,joint1serno,joint2serno,"
                strQuery = strQuery & " mnpcommonno from acmisclientmaster  " & mstrname
            End If
            ' Encryption uses the current user's key, and the same gblEncrpt flag is passed to
            ' getDB_KeyedFill so the fill can handle the encrypted text.
            If gblEncrpt = True Then strQuery = CommonCryptoEngine.EncryptSql(strQuery, gblUserColl(gCounter).Userencrypt)
            mdttable1 = getDB_KeyedFill(strQuery,
                                            gblUserColl(gCounter).Usercompcd,
                                            gblUserColl(gCounter).Usercomcd,
                                            gblUserColl(gCounter).Userbtobrcd,
                                            strClientName,
                                            gblEncrpt
                                            )

            ' Only row 0 is read, so extra matches are ignored. Val turns text into a number, for
            ' example "0042" becomes 42 and a non-numeric value becomes 0.
            If mdttable1.Rows.Count > 0 Then
                mstrcommonclientid = mdttable1.Rows(0)("clientid").ToString
                intclientserialnumber = Val(mdttable1.Rows(0)("clientserno"))
                intclientnumber = Val(mdttable1.Rows(0)("refno"))
                strBoid = mdttable1.Rows(0)("clientid").ToString
                intjoint1serial = Val(mdttable1.Rows(0)("joint1serno"))
                intjoint2serial = Val(mdttable1.Rows(0)("joint2serno"))
                strClientName = mdttable1.Rows(0)("clientid").ToString

                ' The common number and client id are kept both in the form field and in global
                ' copies, which other forms can read after this load.
                mnpcommonclientnumber = Val(mdttable1.Rows(0)("mnpcommonno"))
                gstrcommonclientid = mdttable1.Rows(0)("clientid").ToString
                gnpcommonclientnumber = Val(mdttable1.Rows(0)("mnpcommonno"))
                gstrcommonclientname = mdttable1.Rows(0)("clientid").ToString


            Else
                ' With no match, every grid lookup editor is reset before the values are cleared,
                ' so no stale choices remain from an earlier client.
                setNSDLGrids("Brkage")
                setNSDLGrids("accountno")
                setNSDLGrids("rematccountno")
                setNSDLGrids("tradecode")
                setNSDLGrids("clientid")

                setNSDLGrids("ClientBeneficiaryName")
                setNSDLGrids("BenBankAcc")
                setNSDLGrids("ClientBenefBranchName")
                setNSDLGrids("IfscCode")
                setNSDLGrids("ClientBenefIfsccode")


                setNSDLGrids("ClientBenefCity")
                setNSDLGrids("Bankname")
                setNSDLGrids("Bankcode")
                SetRepoGridLookupEdit("ClientBenefMICRCode", "BankMicrCode", "Mstbnkaccd", "")


                setNSDLGrids("ClientBenefAcctType")

                setNSDLGrids("clientid_dp")
                setNSDLGrids("cloclientid")

                mstrcommonclientid = ""
                intclientserialnumber = 0
                intclientnumber = 0
                strBoid = ""
                intjoint1serial = 0
                intjoint2serial = 0
                strClientName = ""

                ' Setting this to zero makes the check below skip the general-info refresh and the
                ' detail load.
                mnpcommonclientnumber = 0

                gstrcommonclientid = ""
                gnpcommonclientnumber = 0
                gstrcommonclientname = ""
            End If

            ' A blank or "0" mnpcommonno gives Val 0, so the detail screens load only for a real
            ' common number. The reset must run before ShowGeneralinfo so old values are not
            ' shown.
            If mnpcommonclientnumber <> 0 Then
                CtlShowGeneralInfomodify(Me)
                resetGeneralinfo()
                ShowGeneralinfo()

                loadDetailInfomodify(mnpcommonclientnumber)

            End If
            mdttable1.Dispose()
        Catch ex As Exception
            ' Errors are shown to the user and not rethrown, so the caller cannot tell that the
            ' load failed.
            ShowErrorMessage(ex, Nothing)
        End Try
    End Sub
End Class
