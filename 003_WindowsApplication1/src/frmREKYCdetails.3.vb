' Loads the details of the re-KYC application that is focused in the parent form's grid. It first
' locks the editors except the reject reason and opens the service connections. It then reads the
' status, client and application numbers from the grid and runs the default address and bank
' routines. Finally it shows only the sections whose Boolean fields are set. InitEkycControls
' creates the user control for each section.
Option Compare Text
Imports System.Data.OracleClient
Imports TORVEDOR.OracleConnector
Imports DevExpress.XtraTab
Imports System.Runtime.Remoting.Metadata
Imports DevExpress.Xpo.DB
Imports DevExpress.XtraPdfViewer
Imports DevExpress.Office.Utils
Imports CCMService.Common
Imports CCMService.Entity
Imports CCMService.Authentication

Partial Public Class frmREKYCdetails
    Inherits DevExpress.XtraEditors.XtraForm

    Private mnapplicationnumber As Integer

    ''' <summary>
    ''' Holds the ekycstatus value read from the focused grid row on load.
    ''' </summary>
    Private mcekycstatus As String
    Private Mbempaddress As Boolean
    Private Mbempbasic As Boolean
    Private Mbempbank As Boolean
    Private Mbempdemat As Boolean
    Private Mbempfatca As Boolean
    Private Mbempnominee As Boolean
    Private MbempMobile As Boolean
    Private Mbempemail As Boolean
    Private Mbempother As Boolean
    Private Mbempclosuer As Boolean
    Private Mbempsegment As Boolean

    ''' <summary>
    ''' Creates a new instance of each section control; the three nominee guardian slots are
    ''' separate instances of the same type.
    ''' </summary>
    Private Sub InitEkycControls()
        lousrEkycMobile = New usrEkycMobile()
        lousrEkycAddress = New usrEkycAddress()
        lousrEkycEmail = New usrEkycEmail()
        lousrEkycbasickyc = New usrEkycbasickyc()
        lousrEkycBank = New usrEkycBank()
        lousrEkycDemat = New usrEkycDemat()
        lousrEkycFatca = New usrEkycFatca()
        lousrAcEkycNomGuardian = New usrAcEkycNomGuardian()
        lousrAcEkycNomGuardian2nd = New usrAcEkycNomGuardian()
        lousrAcEkycNomGuardian3rd = New usrAcEkycNomGuardian()
        lousrekyclosure = New usrEkycClosure()
        lousrekycsegment = New usrekycsegmentdetails()
        lousrEkycother = New usrEkycOther()
    End Sub

    Private Sub frmREKYCdetails_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The read-only pass runs first, so the reject-reason editor must be re-enabled after it.
        Call LD_ReadOnly_ekyc(Me, True)
        lerejectreason.Enabled = True
        lerejectreason.Properties.ReadOnly = False

        Dim lccminitmsg As String
        Dim mcerrmsg As String

        lccminitmsg = oCCMcon.CCMInitconnection(ccmconst.LDCCMconst.myFileName(0), ccmconst.LDCCMconst.cmyConstUserName, ccmconst.LDCCMconst.cmyconstPassword)

        mcerrmsg = loccmclsconn.CCMInitconnection(ccmconst.LDCCMconst.myFileName(0), ccmconst.LDCCMconst.cmyConstUserName, ccmconst.LDCCMconst.cmyconstPassword)
        ' Only the second connection's first two characters are compared with res00; on a mismatch
        ' the load stops before any grid values are read.
        If mcerrmsg.Substring(0, 2) <> ccmconst.res00 Then
            MsgBox(ccmconst.connectionfailed)
            Exit Sub
        End If

        ' Values come from the parent grid's focused row, so that row must still be focused when
        ' this form loads.
        mcekycstatus = frmREKYC.GrVwMain.GetRowCellValue(frmREKYC.GrVwMain.FocusedRowHandle, "ekycstatus")

        mncommonclientnumber = frmREKYC.GrVwMain.GetRowCellValue(frmREKYC.GrVwMain.FocusedRowHandle, "clientnumber")
        mnapplicationnumber = frmREKYC.GrVwMain.GetRowCellValue(frmREKYC.GrVwMain.FocusedRowHandle, "applicationnumber")
        mcfirmnumber = frmREKYC.leFirm.EditValue.ToString().Trim()

        Call LD_set_default_address()

        Call LD_Set_Default_bank()

        ' Address, basic, email, FATCA, mobile and other are all shown by one call, so any one of
        ' these flags is enough.
        If Mbempaddress Or Mbempbasic Or Mbempemail Or Mbempfatca Or MbempMobile Or Mbempother Then
            showAddressDetails()
        End If

        If Mbempbank Then
            showBankDetails()
        End If

        If Mbempdemat Then
            showDematDetails()
        End If
        If Mbempclosuer Then
            showclosuredetails()
        End If
        If Mbempnominee Then
            showNomineedetails()
        End If
        If Mbempsegment Then
            showSegmentdetails()
        End If


        Call LD_set_default_demat()
    End Sub

End Class
