' Prepares an eKYC verification form when it loads: it initialises two database connections, locks
' the fields apart from the rejection controls, and fills three Yes/No lookups. It then takes the
' form code from the focused grid row of whichever screen opened it, and loads the assets, remarks
' and image tabs. A helper wraps a user control in a captionless group and adds it as a new page
' on the second tab control. Option Compare Text makes string comparisons here case-insensitive,
' including the program code check.
Option Compare Text
Imports System.Data.OleDb
Imports CCMService.Entity
Imports DevExpress.Pdf
Imports DevExpress.Utils.Drawing.Helpers
Imports DevExpress.Utils.Svg.CommonSvgImages
Imports DevExpress.Skins
Imports DevExpress.XtraReports.UI
Imports DevExpress.LookAndFeel
Imports DevExpress.Pdf.Native
Imports DevExpress.Utils.Zip
Imports DevExpress.Xpo.Logger
Imports WindowsApplication1.clstaskReporting
Imports System.Math
Imports System.Drawing
Imports System.IO.Compression
Partial Public Class frmEKYCVerification
    Inherits DevExpress.XtraEditors.XtraForm

    Private Sub frmEKYCVerification_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Me.Top = 0
        Me.Left = 0
        Me.MaximizeBox = True

        Dim mLOanDB As Object


        mLOanDB = ldconnectionstring()

        oLdcon.CCMInitconnection(tcSqlsource, tcSqluser, tcSQlpassword)

        Dim canConnect As String = oCCMcon.CCMInitconnection(ClsGlobalDeclaration.Djtcse(0), ClsGlobalDeclaration.Djtcme, ClsGlobalDeclaration.Djtccre)
        'EKYCREADsection
        LD_ReadOnly_ekyc(Me, True)
        ' These lines follow the read-only call, so the rejection reason and remark stay editable
        ' for recording a rejection.
        lerejectreason.Enabled = True
        lerejectreason.Properties.ReadOnly = False
        ctxtRejectiinRemark.Enabled = True
        ctxtRejectiinRemark.Properties.ReadOnly = False

        ' Each lookup gets its own dictionary, which stores the key and displays the value;
        ' picking "YES" sets EditValue to "Y".
        Dim katakHankyc As New Dictionary(Of String, String)
        katakHankyc.Add("Y", "YES")
        katakHankyc.Add("N", "NO")
        leKycchange.Properties.DisplayMember = "Value"
        leKycchange.Properties.ValueMember = "Key"
        leKycchange.Properties.DataSource = katakHankyc

        Dim katakHankyc1 As New Dictionary(Of String, String)
        katakHankyc1.Add("Y", "YES")
        katakHankyc1.Add("N", "NO")
        lepannamematch.Properties.DisplayMember = "Value"
        lepannamematch.Properties.ValueMember = "Key"
        lepannamematch.Properties.DataSource = katakHankyc1

        Dim katakHankyc2 As New Dictionary(Of String, String)
        katakHankyc2.Add("Y", "YES")
        katakHankyc2.Add("N", "NO")
        lepandobmatch.Properties.DisplayMember = "Value"
        lepandobmatch.Properties.ValueMember = "Key"
        lepandobmatch.Properties.DataSource = katakHankyc2

        ' When opened from the approval screen, the approve, e-sign and reject buttons are hidden
        ' and the form is only for viewing.
        If ClsGlobalDeclaration.PcProgramcode = "cmdEkyc" Then


            ' This needs a focused row in the calling grid.
            mcformcode = frmDataInputChecklist.GrVwMain.GetRowCellValue(frmDataInputChecklist.GrVwMain.FocusedRowHandle, "Fcode")

        Else


            mcformcode = frmApprovalProcess.GrVwMain.GetRowCellValue(frmApprovalProcess.GrVwMain.FocusedRowHandle, "Fcode")
            CmdApprove.Visible = False
            cmdEsign.Visible = False
            CmdTRejecct.Visible = False
        End If

        ' The tabs load only after mcformcode has been set.
        tabloadAssets()
        tabloadRemarks()
        taskTabimgloads()

    End Sub

    ''' <summary>
    ''' The page name comes from the first argument and its header text from the second; the group
    ''' fills the page and holds the user control.
    ''' </summary>
    Private Sub addUserControlTab(ByVal tunhan As String, ByVal gnhancc As String, ByVal cuSer2 As DevExpress.XtraEditors.XtraUserControl)

        Try

            Dim grp As New DevExpress.XtraEditors.GroupControl
            Dim tabPage1 As New DevExpress.XtraTab.XtraTabPage

            tabPage1.Name = tunhan
            tabPage1.Text = gnhancc
            tabPage1.Appearance.Header.Font = New System.Drawing.Font("Tahoma", 8.25!)
            tabPage1.Dock = DockStyle.Fill
            XtraTabControl2.TabPages.Add(tabPage1)
            grp.Dock = DockStyle.Fill
            grp.ShowCaption = False
            tabPage1.Controls.Add(grp)
            grp.Controls.Add(cuSer2)

        Catch ex As Exception
            ' A failure is shown to the user instead of being rethrown, so the form stays open
            ' without the new tab.
            showErrorMessage(ex, Me)
        End Try
    End Sub

End Class
