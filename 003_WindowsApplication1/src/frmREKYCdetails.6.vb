' Builds the details view from the record focused in the list form's grid. It reads that record's
' section names and, for each name it recognises, raises a matching flag, docks the matching
' control and loads that section through loadSingleBillDetails. Because of Option Compare Text,
' the Select Case matching here ignores letter case.
Option Compare Text

Imports CCMService.Entity
Imports ZENSATRO.TORVEDOR
Imports System.Drawing.Printing
Imports CCMService.FIN
Imports DevExpress.XtraReports.UI
Imports DevExpress.Utils
Imports DevExpress.XtraEditors

Partial Public Class frmREKYCdetails
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Each flag records that the focused record has one section. Nothing here clears a flag, so
    ''' once set it stays True.
    ''' </summary>
    Dim mobileflag As Boolean
    Dim emailflag As Boolean
    Dim basickycflag As Boolean
    Dim fatcaFlag As Boolean
    Dim addressFlag As Boolean
    Dim bankFlag As Boolean
    Dim dematFlag As Boolean
    Dim otherFlag As Boolean
    Dim closureFlag As Boolean
    Dim nomineeFlag As Boolean
    Dim segmentFlag As Boolean
    ''' <summary>
    ''' Counts the recognised section names. It is not reset here, so a second call adds to the
    ''' earlier total.
    ''' </summary>
    Dim count As Integer
    ''' <summary>
    ''' Section names go through the method in list order. The name is passed twice to
    ''' loadSingleBillDetails, together with the control that shows it. For example, the list
    ''' "tbopereq", "TBBASICKYC", "x" adds 2 to count and sets mobileflag and basickycflag, while
    ''' "x" is skipped.
    ''' </summary>
    Private Sub FillChildUsrExpance()
        Try
            Dim tmpBackColor As String = ""
            Dim ldtMaster As New DataTable
            Dim lsql As String = ""
            Dim llstKCstm As Object
            ' The value is held as Object, so the Item lookup below is late bound. If the focused
            ' row has no usable value, the loop throws and control goes to the Catch.
            llstKCstm = My.Forms.frmREKYCList.GrVwMain.GetRowCellValue(My.Forms.frmREKYCList.GrVwMain.FocusedRowHandle, "lstKCstm")
            For Each lstrTopSheetNa As String In llstKCstm.Item("lstrTopSheetNa")

                ' Names that match no Case change nothing: no flag, no count and no load.
                Select Case lstrTopSheetNa
                    Case "tbopereq"
                        count += 1
                        mobileflag = True
                        ' Only the mobile and email sections dock to the top; every other section
                        ' fills its container.
                        lousrEkycMobile.Dock = DockStyle.Top
                        loadSingleBillDetails("tbopereq", "tbopereq", lousrEkycMobile)
                    Case "tbopeemail"
                        count += 1
                        emailflag = True
                        lousrEkycEmail.Dock = DockStyle.Top
                        loadSingleBillDetails("tbopeemail", "tbopeemail", lousrEkycEmail)
                    Case "tbbasickyc"
                        count += 1
                        basickycflag = True
                        lousrEkycbasickyc.Dock = DockStyle.Fill
                        loadSingleBillDetails("tbbasickyc", "tbbasickyc", lousrEkycbasickyc)
                    Case "tbopefatcastmt"
                        count += 1
                        fatcaFlag = True
                        lousrEkycFatca.Dock = DockStyle.Fill
                        loadSingleBillDetails("tbopefatcastmt", "tbopefatcastmt", lousrEkycFatca)
                    Case "tbopeaddress"
                        count += 1
                        addressFlag = True
                        lousrEkycAddress.Dock = DockStyle.Fill
                        loadSingleBillDetails("tbopeaddress", "tbopeaddress", lousrEkycAddress)
                    Case "tbopebfd"
                        count += 1
                        bankFlag = True
                        lousrEkycBank.Dock = DockStyle.Fill
                        loadSingleBillDetails("tbopebfd", "tbopebfd", lousrEkycBank)
                    Case "tbopebod"
                        count += 1
                        dematFlag = True
                        lousrEkycDemat.Dock = DockStyle.Fill
                        loadSingleBillDetails("tbopebod", "tbopebod", lousrEkycDemat)
                    Case "tbacopenominee"
                        count += 1
                        nomineeFlag = True
                        lousrAcEkycNomGuardian.Dock = DockStyle.Fill
                        ' The nominee section also sets mcbNominee before its details load.
                        mcbNominee = True
                        loadSingleBillDetails("tbacopenominee", "tbacopenominee", lousrAcEkycNomGuardian)
                    Case "tbopeaccclosure"
                        count += 1
                        closureFlag = True
                        lousrekyclosure.Dock = DockStyle.Fill
                        loadSingleBillDetails("tbopeaccclosure", "tbopeaccclosure", lousrekyclosure)
                    Case "tbopeother"
                        count += 1
                        otherFlag = True
                        lousrEkycother.Dock = DockStyle.Fill
                        loadSingleBillDetails("tbopeother", "tbopeother", lousrEkycother)
                    Case "otheroptions"
                        count += 1
                        segmentFlag = True
                        lousrekycsegment.Dock = DockStyle.Fill
                        loadSingleBillDetails("otheroptions", "otheroptions", lousrekycsegment)
                End Select
            Next
        Catch ex As Exception
            ' Sections handled before the failure stay loaded, and their flags and count stay as
            ' set.
            DisplayErrorMessage(ex, Me)
        End Try
    End Sub

End Class
