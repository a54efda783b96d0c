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

Partial Public Class frmLanbeDexExtracharge
    Private ReadOnly Property gcWork As TORVEDOR.clsconnection
        Get
            Return LdSession
        End Get
    End Property
    Private ReadOnly Property gcLogin As String
        Get
            Return gcBrokslabcheckermaker
        End Get
    End Property
    Private gcEncrypt As String = "0"

    Private Overloads Sub FillDNFillDisplay(pcSql As String, pcFields() As String, poFirmCombo As CheckedComboBoxEdit, pcEncrypt As String)
        FillDNFillDisplay(pcSql, pcFields, poFirmCombo)
    End Sub

    Private Sub SetFirmGridFeatures(poGridView As GridView)
        SetGridFeatures_Base(poGridView)
    End Sub

    Private Sub RegisterHelp(Of TInfo, THelp)(poForm As Object)
        moClsControlInfo.SetControlInfo(Of TInfo, THelp)(poForm)
    End Sub
End Class

Partial Public Class frmDeliveryDeviceBrok
    Private pDmForm As ZensaTroFormType
    Private mIsDefault As Object
    Private ReadOnly Property gcDatabaseType As TORVEDOR.clsconnection
        Get
            Return LdSession
        End Get
    End Property
    Private ReadOnly Property msInstCode As TORVEDOR.clsconnection
        Get
            Return LdSession
        End Get
    End Property
    Private ReadOnly Property gcSlabFlag As String
        Get
            Return gcBrokslabcheckermaker
        End Get
    End Property
    Private goConnection As String = "0"
    ''' <summary>The browse and find list the firms by number; their result's fields are separated by ",".</summary>
    Private BrowHead As String = "Firm_No"
    Private BrowValueField As String = "0"
    Private DefDelimeter As String = ","
    Private Const CONST_From_Value As String = "From_Value"
    Private ReadOnly Property moQuery As TORVEDOR.clsLdmasterdetails
        Get
            Return ClsDevice
        End Get
    End Property
    Private Property moLdDAHndlr As LdDeliveryDeviceBrok_Helper
        Get
            Return clsDeliveryBrok_Helper
        End Get
        Set(value As LdDeliveryDeviceBrok_Helper)
            clsDeliveryBrok_Helper = value
        End Set
    End Property

    ''' <summary>Builds the screen after its designer: the helpers, the firm list and the first record.</summary>
    Private Sub InitializeFormSettings()
        objLDcommon = ClsDevice
        FormNewrec()
        CCMFormDesign()
    End Sub

    Private Overloads Sub FillDNFillDisplay(pcSql As String, pcFields() As String, poFirmCombo As CheckedComboBoxEdit, pcConnection As String)
        FillDNFillDisplay(pcSql, pcFields, poFirmCombo)
    End Sub

    Private Function moDBEngnGlobal(pcSql As String, pcConnection As String) As DataView
        Return GetDataTable(pcSql).DefaultView
    End Function

    Private Function GetLookupTable(pcSql As String, pcServer As String, pcUser As String, pcSchema As String, ByRef pcName As String, pcConnection As String) As DataTable
        Return GetDataTable(pcSql)
    End Function

    Private Sub CommonAssign(poGridView As GridView)
        SetGridFeatures_Base(poGridView)
    End Sub

    ''' <summary>Add (1) or modify (0): the code is editable only on add; the fields open for input.</summary>
    Private Sub CommonFrmAdd(pnAdd As Integer, pnEnable As Integer, pnA As Integer, pnB As Integer, pnC As Integer)
        mCucat = If(pnAdd = 1, "I", "U")
        ctxtBrokCode.Enabled = (pnAdd = 1)
        If pnAdd = 1 Then ctxtBrokCode.Text = String.Empty
    End Sub

    ''' <summary>The slab grid holds at least one slab and each passes the screen's checks.</summary>
    Private Function validateGridSlab() As Boolean
        Return grVwDelbrokslab.RowCount > 0 AndAlso pDmForm.ValidateEndRs(True, "To_Value", 999999999.99)
    End Function

    ''' <summary>Checks the record; the statement that stores it comes from the hidden string table.</summary>
    Private Function CommonSave(ByRef pcResult As String) As Boolean
        Return CheckCodeExist(Nothing)
    End Function
End Class
