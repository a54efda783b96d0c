' Holds the constructor, disposal and form-level state of a DevExpress form; the constructor sets
' a wait-form entry for this form before the designer builds the controls, and the fields start as
' empty strings, zero or new helper instances.
Partial Public Class frmexpdata
    Inherits DevExpress.XtraEditors.XtraForm

    Public Sub New()

        ' Set before InitializeComponent, so it is already in place while the designer creates the
        ' controls.
        WaitForm.Instance("", Me) = True
        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call. 
    
        Form.CheckForIllegalCrossThreadCalls = False
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Components are released only on an explicit dispose and only if the designer created the
        ' container; the base call runs either way.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer

    Dim bHscbv As String = ""
    Dim bLicno As String = ""
    Dim bPer As String = ""
    Dim bTrsno As String = ""
    Dim bState As String = ""
    Dim bQty As String = ""
    Dim bCurr As String = ""
    Dim bFdrt As String = ""
    Dim bFval As Double = 0.0
    Dim bRepeatColumn As New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Dim bClienttype As String = ""
    Dim bAddToGrid As Integer = 0
    Dim bSymbcode As String = ""


    Dim sMsgDefault As String = ""
    Dim str As String = ""
    Dim br_afterdate As String = ""
    Dim bran As String = ""
    Dim CellStyle As String = ""
    Dim blCondition As String = ""
    Dim p_msg As String = ""
    Dim bFilter As String = ""
    Dim dlf As Integer = 0
    Dim ofd5 As New OpenFileDialog()
    Dim iSelect As Boolean = False
    Dim penndate As String = String.Empty
    Dim contact As String = String.Empty
    Dim pendingbuysell As String = String.Empty
    Dim pendingSIP As String = String.Empty
    Dim historical_rec As String = String.Empty
    Dim holding_rec As String = String.Empty
    Dim valuesell As String = String.Empty
    Dim valuebuy As String = String.Empty

    Dim bLimitRule As String = ""
    Dim bPanNumber As String = ""

    ''' <summary>
    ''' These helpers are built once per form, as field initializers that run before the constructor
    ''' body.
    ''' </summary>
    Dim iExpimp As New TORVEDOR.clsImportExport
    Dim ClientDet As New TORVEDOR.clsMasterClientsetting
    Dim BranchDet As New TORVEDOR.clsMasterLookup
    Dim obj1 As New TORVEDOR.clsLdmasterdetails

    Dim formloadI As Boolean = False
End Class
