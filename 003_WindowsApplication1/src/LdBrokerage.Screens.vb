Option Compare Text

Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Grid

' The members that the brokerage screens' pieces call on their own form and no piece holds, written from
' their callers (group B-LD-brokerage). The SQL that their builders give comes from the hidden string
' table (README, Hidden strings), so the jobs that run it stop there.

Partial Public Class frmDisplayConScripBrok
    Private ReadOnly Property pcLoggedUser As TORVEDOR.clsconnection
        Get
            Return LdSession
        End Get
    End Property
    Private ReadOnly Property gstrCuco As TORVEDOR.clsconnection
        Get
            Return LdSession
        End Get
    End Property
    Private ReadOnly Property pcDBType As String
        Get
            Return gcBrokslabcheckermaker
        End Get
    End Property
    Private ReadOnly Property gstrCucat As String
        Get
            Return mCucat
        End Get
    End Property
    Private pcDBConnectionType As String = "0"
    Private gstrLeCat As String = "0"

    ''' <summary>The grid starts with no slab rows; the scrip checks work on this form.</summary>
    Private Sub Initializegrid()
        objclsLdmasterDetails = objLdMasterDetails
        prmclsLdMasterDetail = objLdMasterDetails
        clsexecute = New CommonFuncLibrary.CommonFunction(Me)
        AddHandler grVwConScripbrokslab.KeyDown, Sub(sender, e) grVwConScripbrokslab_KeyDown(e)
    End Sub

    Private Function FillDataTable(pcSql As String, pcConnection As String) As DataTable
        Return GetDataTable(pcSql)
    End Function

    Public Sub frmAdd() Implements IZensatroOperation.frmAdd
        mCucat = "I"
        ctxtBrokCode.Text = String.Empty
        ctxtBrokDesc.Text = String.Empty
        ctxtBrokCode.Focus()
    End Sub

    Private Sub CArabicEdit()
        mCucat = "U"
        ctxtBrokDesc.Focus()
    End Sub

    ''' <summary>Checks the code against the firms and the grid's scrips; the statement that stores them is hidden.</summary>
    Private Sub SaveData()
        PrGetConScripBrok()
        PrCodExistsinFirm_Com()
    End Sub

    Private Sub delConScripBrok()
        mCucat = "D"
    End Sub
End Class
