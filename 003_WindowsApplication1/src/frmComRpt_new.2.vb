' Maps the public pnMenuIndex value to one member of mdiSysAdmin and returns it as Object. Callers
' must set pnMenuIndex before calling GetRptCodewiseReports.
Imports DevExpress.XtraReports.UI
Imports CustomerFilter

Partial Public Class frmComRpt_new
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Public so the creating code can choose the index. It holds 0 until set, and 0 matches no
    ''' case.
    ''' </summary>
    Public Property pnMenuIndex As Integer

    ''' <summary>
    ''' The result is assigned through the function name. An index with no case, such as 12, 21 or
    ''' 47, leaves that value at its Object default, so the function returns Nothing and callers
    ''' must handle that.
    ''' </summary>
    Private Function GetRptCodewiseReports() As Object
        Select Case pnMenuIndex
            Case 1
                GetRptCodewiseReports = mdiSysAdmin.mnurptclient
            Case 2
                GetRptCodewiseReports = mdiSysAdmin.mnurptverify
            Case 3
                GetRptCodewiseReports = mdiSysAdmin.mnurptnverify
            Case 4
                GetRptCodewiseReports = mdiSysAdmin.mnuutireport1
            Case 5
                GetRptCodewiseReports = mdiSysAdmin.mnuutireport2
            Case 6
                GetRptCodewiseReports = mdiSysAdmin.mnuutireport3
            Case 7
                GetRptCodewiseReports = mdiSysAdmin.mnuutirpt12
            Case 8
                GetRptCodewiseReports = mdiSysAdmin.mnuutireport6
            Case 9
                GetRptCodewiseReports = mdiSysAdmin.mnuutirpt11
            Case 10
                GetRptCodewiseReports = mdiSysAdmin.mnuutirpt10
            Case 15
                GetRptCodewiseReports = mdiSysAdmin.mnuutirpt9
            Case 16
                GetRptCodewiseReports = mdiSysAdmin.mnuutirpt8
            Case 17
                GetRptCodewiseReports = mdiSysAdmin.mnuutireport11
            Case 18
                GetRptCodewiseReports = mdiSysAdmin.mnuutireport13
            Case 19
                GetRptCodewiseReports = mdiSysAdmin.mnuutirpt7
            Case 20
                GetRptCodewiseReports = mdiSysAdmin.mnuutireport4
            ' Case order does not affect matching: 11 is listed after 20 but still matches only
            ' when pnMenuIndex is 11.
            Case 11
                GetRptCodewiseReports = mdiSysAdmin.mnuidbiclientdetails
            Case 26
                GetRptCodewiseReports = mdiSysAdmin.mnuRptInventory
            Case 27
                GetRptCodewiseReports = mdiSysAdmin.mnurptutipoa
            Case 28
                GetRptCodewiseReports = mdiSysAdmin.mnurptutisa
            Case 29
                GetRptCodewiseReports = mdiSysAdmin.mnurptkra
            Case 30
                GetRptCodewiseReports = mdiSysAdmin.mnurptageing
            Case 31
                GetRptCodewiseReports = mdiSysAdmin.mnurptutifatca
            Case 32
                GetRptCodewiseReports = mdiSysAdmin.mnuUserlistReport
            Case 42
                GetRptCodewiseReports = mdiSysAdmin.mnuRptInOutAudit
            ' Indexes 24 and 25 return the same member, so the result alone cannot tell the two
            ' apart.
            Case 24, 25
                GetRptCodewiseReports = mdiSysAdmin.mnurptduplicatemobile
            Case 46
                GetRptCodewiseReports = mdiSysAdmin.mnurptUCCExport
        End Select

    End Function
End Class
