' Holds the NSDL charges form's working state and handles its construction and disposal; the
' constructor sets this form's WaitForm entry before building the designer controls, and Dispose
' frees designer components before the base form.
Imports System.ComponentModel
Imports TORVEDOR

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FrmNSDLCharges
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

    'Required by the Windows Form Designer

    Dim clsobjprintDB As New TORVEDOR.clsNSDLmasterdetails
    Dim ToolBar As New LDToolBar
    Dim cf As New LDcommonFunctions
    Dim ldtcds As New DataTable
    Dim ldtGetStatus As New DataTable
    Dim strSql As String
    Dim selectedrow As Integer
    Dim blnupdatemode As Boolean
    Dim blnedit As Boolean
    Dim intdpId As Integer
    Dim intcwMaincode As Integer

    Dim strChargesMainCode As String = String.Empty
    Dim strOperator As String = String.Empty
    Dim strDescription As String = String.Empty
    Dim strAMC As String = String.Empty
    Dim strDefault As String = String.Empty

    ''' <summary>
    ''' RSet right-aligns the book-date description in five characters and LSet then keeps exactly
    ''' five, so "Book" becomes " Book" and a longer text keeps its first five characters.
    ''' </summary>
    Dim strStatus As String = LSet(RSet(cf.EnumDescriptionLookup(Common.BOOK_DATE), 5), 5)
    Dim strrowfilter As String = ""

    Dim blnvalidate As Boolean = False
    Dim intInstructionNo As Integer = 0
    Dim cntxtBookdate As New DevExpress.XtraEditors.Repository.RepositoryItemDateEdit

    Public Sub New()
        WaitForm.Instance("", Me) = True
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The components container can be Nothing when the designer created none, hence the check.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

End Class
