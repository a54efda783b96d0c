Option Compare Text

Imports DevExpress.XtraEditors

' The slip book screen is pieced from several programs: the toolbar version (.5) holds this program's queries of
' tblslipbook@cmldlink and its save through ZENSATRO.Sp_LDSlipBookDetails; the form's load and toolbar dispatch (.4),
' its grid, navigator and field events (.3) and the other pieces (.2, frmLDSlipBookDetails.vb) call their routines,
' objects, globals and messages under other programs' names. Here those names hand on to the toolbar version's
' routines and objects and to this program's own data calls; the queries of TORVEDOR's getLDSlipBookdetails come
' from the hidden string table and give no rows.
Partial Public Class FrmLDSlipBookDetails
    ' The container, the layout, its labels and the bar's dock controls that FrmLDSlipBookDetails.designer.vb lays out.
    Private components As System.ComponentModel.IContainer
    Friend WithEvents LayoutControl1 As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents LayoutControlGroup1 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlGroup3 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem1 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem2 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem3 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem6 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem7 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem8 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem9 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem11 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem12 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem14 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem15 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem16 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem17 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem18 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem19 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem21 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem23 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LabelControl1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl2 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl3 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl4 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl5 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl6 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl7 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl9 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl11 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents barDockControlTop As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlBottom As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlLeft As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlRight As DevExpress.XtraBars.BarDockControl

    ' Joins the names the pieces read to the toolbar version's objects and the query builder.
    Private Sub JoinSlipBookPieces()
        objToolbar = moldToolBar
        CLSToolBar = moldToolBar
        mobjToolbar = moldToolBar
        _objToolbar = moldToolBar
        objLDFunctions = moldCommonFunction
        CLSCommonFun = moldCommonFunction
        mobjFunctions = moldCommonFunction
        _objcommon = moldCommonFunction
        cControlToolTip = moCCmToolTip
        CCMToolTpCtrl = moCCmToolTip
        CLSLDMASTERDETAILS = New TORVEDOR.clsLdmasterdetails
        mLdmasterdetails = CLSLDMASTERDETAILS
        objBkDetails = CLSLDMASTERDETAILS
        ' The navigator's buttons (.3) read the books as the grid lists them.
        AddHandler grConSlipBook.DataSourceChanged, Sub() dtAllDetails = TryCast(grConSlipBook.DataSource, DataTable)
    End Sub

    ' The look-ups the fields choose from: the exchanges and the firms.
    Private Sub LoadDepository()
        GetExchange()
        GetAllFirmNumber()
    End Sub

    ' The navigator's and the grid's books; the load reads the first book's keys from dt under the other program's
    ' names (its id is the book's exchange, the fourth part of the key).
    Private Sub PopulateDatasource()
        GetDnFillDisplay()
        GetGridDetails()
        dt = modtDataNavigtor.Copy()
        dt.Columns("cexchcode").ColumnName = "ST_SLIP_BOOK_ID"
        dt.Columns("cbooktype").ColumnName = "ST_DEPOSITORY_TYPE_CODE"
        dt.Columns("nbooknumber").ColumnName = "N_BOOK_NUMBER"
        dt.Columns("cslipbook").ColumnName = "VC2_BOOK_TYPE"
    End Sub

    ' The fields take the case they are typed in (the table keeps it).
    Private Sub ConvertUpperToLower()
    End Sub

    Private Sub LoadData(ByVal pcExchCode As String, ByVal pcBookType As String, ByVal pcBookNumber As String, ByVal pcSlipBook As String)
        DisplayRecord(pcBookType, pcSlipBook, pcBookNumber, pcExchCode)
    End Sub

    Private Sub LoadRemaingBookNumbers(ByVal pcExchCode As String, ByVal pcBookType As String, ByVal pcBookNumber As String, ByVal pcSlipBook As String, ByVal sender As Object)
        GetFirmNumberGrid(pcBookType, pcSlipBook, pcBookNumber, pcExchCode, Nothing)
    End Sub

    ' The firm grid: every firm, ticked where the grid's books hold this book for it.
    Private Sub GetFirmNumberGrid(ByVal BookType As String, ByVal SlipBook As String, ByVal BookNumber As String, ByVal ExchCode As String, ByVal Firm As Object)
        Try
            GetAllFirmNumber()
            moDTFirmNumber = CType(grConFirmNo.DataSource, DataTable)
            Dim ldtBooks = TryCast(grConSlipBook.DataSource, DataTable)
            If moDTFirmNumber Is Nothing OrElse ldtBooks Is Nothing Then Exit Sub
            For Each loFirm As DataRow In moDTFirmNumber.Rows
                For Each loBook As DataRow In ldtBooks.Rows
                    If loBook("Firm Number").ToString = loFirm("FirmNumber").ToString AndAlso loBook("Book Type").ToString = BookType AndAlso
                       loBook("Slip Book").ToString = SlipBook AndAlso loBook("Book Number").ToString = BookNumber AndAlso loBook("Exchange").ToString = ExchCode Then
                        loFirm("Select") = 1
                    End If
                Next
            Next
        Catch ex As Exception
            CatchOperations(ex, Nothing)
        End Try
    End Sub

    ' The toolbar's actions (.4 dispatches them by the buttons' names).
    Private Sub SaveClick()
        OnSave()
    End Sub
    Private Sub CancelClick()
        CancelButton()
    End Sub
    Private Sub ModifyClick()
        OnEdit()
    End Sub
    Private Sub EditClick()
        OnEdit()
    End Sub
    Private Sub NewClick()
        OnAdd()
    End Sub
    Private Sub FindClick()
        OnFind()
    End Sub
    Private Sub DeleteClick()
        OnDelete()
    End Sub
    Private Sub PrintClick()
        OnExcel()
    End Sub
    Private Sub CloseForm()
        OnExit()
    End Sub

    ' Save saves the book; Cancel leaves the change and shows the book again.
    Private Sub RegisterPartialView()
        If strMode = "Save" Then
            GetProcedure()
        Else
            mcuact = "R"
            lcDeleteRow = ""
            dnFillDisplay.Enabled = True
            moldToolBar.LD_EnableDisableToolBar(LDBarManager, "Save")
            moldCommonFunction.LD_EnableChange(Me, False)
            DisplayRecord(CmbDepository.Text, CmbBookType.Text, cTxtBookNumber.Text, leexchange.Text)
        End If
    End Sub

    Private Sub FillAllDetails(ByVal BookType As String, ByVal SlipBook As String, ByVal BookNumber As String, ByVal ExchCode As String)
        DisplayRecord(BookType, SlipBook, BookNumber, ExchCode)
    End Sub
    Private Sub FillfirmDetails(ByVal BookType As String, ByVal SlipBook As String, ByVal BookNumber As String, ByVal ExchCode As String, ByVal Firm As Object)
        GetFirmNumberGrid(BookType, SlipBook, BookNumber, ExchCode, Firm)
    End Sub

    ' The firm numbers of a book, as the rows of its query.
    Private Function updateLDdetails(ByVal pcSql As String, ByVal pcTable As String, ByVal pcColumn As String, ByVal pcKeyColumn As String, ByRef pcError As String, ByVal pcClient As String) As DataTable
        Return GetDataTable(pcSql, gcUserId, gcUserPass, gcDataString(0), pcError, gc_strServer)
    End Function

    Private Sub MessageBox(ByVal ex As Exception, ByVal frm As Object)
        CatchOperations(ex, frm)
    End Sub
    Private Sub fnErrorLog(ByVal ex As Exception, ByVal frm As Object)
        CatchOperations(ex, frm)
    End Sub
    Private NotInheritable Class clsExceptions
        Public Shared Sub LogError(ByVal ex As Exception, ByVal frm As Object)
            CatchOperations(ex, frm)
        End Sub
    End Class
    Private NotInheritable Class CLSCommonvariable
        Public Shared Sub FunShowError(ByVal ex As Exception, Optional ByVal frm As Object = Nothing)
            CatchOperations(ex, frm)
        End Sub
    End Class

    ' The builder's queries run as this program runs its queries.
    Private NotInheritable Class clsZENSATRONavigator
        Public Shared Function fncGetDataTable(ByVal pcSql As String, ByVal pcUser As String, ByVal pcPassword As String, ByVal pcDataString As String,
                                               ByRef pcError As String, ByVal pcKsinSql As String) As DataTable
            Return GetDataTable(pcSql, pcUser, pcPassword, pcDataString, pcError, pcKsinSql)
        End Function
        ' The business layer's save: the entries handed to the table's procedure (ZENSATRO.SP_<name>).
        Public Shared Function fnCallBusinessLayer(ByVal pcName As String, ByVal paEntries As ArrayList, ByVal pcUser As String, ByVal pcPassword As String,
                                                   ByVal pcDataString As String, ByVal pnCalledFrom As Long) As String
            Return CStr(LD_ExecProcedure("ZENSATRO.SP_" & pcName, paEntries, pcUser, pcPassword, pcDataString, pnCalledFrom))
        End Function
    End Class
    Private NotInheritable Class ServiceClient
        ' The rows of a query; a query the hidden string table holds (empty here) gives none.
        Public Shared Function XmltoDataTable(ByVal pcSql As String, ByVal pcUser As String, ByVal pcPassword As String, ByVal pcDataString As String,
                                              ByRef pcError As String, ByVal pcKsinSql As String) As DataTable
            If String.IsNullOrEmpty(pcSql) Then Return New DataTable
            Return GetDataTable(pcSql, pcUser, pcPassword, pcDataString, pcError, gc_strServer)
        End Function
    End Class

    ' The connection, user, password and data string under the pieces' names.
    Private ReadOnly Property gc_CompanyNo As TORVEDOR.clsconnection
        Get
            Return gstrPartyCode
        End Get
    End Property
    Private ReadOnly Property gcLDServices As TORVEDOR.clsconnection
        Get
            Return gstrPartyCode
        End Get
    End Property
    Private ReadOnly Property gblCustomerNo As TORVEDOR.clsconnection
        Get
            Return gstrPartyCode
        End Get
    End Property
    Private ReadOnly Property gc_strServerFB As String
        Get
            Return gcUserId
        End Get
    End Property
    Private ReadOnly Property gcUserName As String
        Get
            Return gcUserId
        End Get
    End Property
    Private ReadOnly Property gc_Computername As String
        Get
            Return gcUserPass
        End Get
    End Property
    Private ReadOnly Property gcPassWord As String
        Get
            Return gcUserPass
        End Get
    End Property
    Private ReadOnly Property gc_HMNo As String()
        Get
            Return gcDataString
        End Get
    End Property
    Private ReadOnly Property gcDatabaseDetails As String()
        Get
            Return gcDataString
        End Get
    End Property
    Private Const gc_strServer As String = "0"
    Private Const gcBranchCode As String = "0"

    ' The modes, separators and the procedure's success mark.
    Private Const gc_Add As String = "Add"
    Private Const gc_Edit As String = "Edit"
    Private Const gc_Save As String = "Save"
    Private Const gc_View As String = "View"
    Private Const gc_Zero As String = "99"
    Private Const gc_Comma As String = ","
    Private Const gc_column_End As String = ", "
    Private Const gc_column_col As String = "~"
    Private Const gc_SpecialChar As String = "¥"
    Private Const gc_strEmptyString As String = ""
    Private Const Savedetails As String = "oResult¥O¥C¥"
    ' The book's columns (tblslipbook) and the table.
    Private Const gc_FirmNumber As String = "cfirmnumber"
    Private Const gc_Depository As String = "cbooktype"
    Private Const gc_BookType As String = "cslipbook"
    Private Const gc_BookNumber As String = "nbooknumber"
    Private Const gc_StartNumber As String = "nstartslipnumber"
    Private Const gc_EndNumber As String = "nendslipnumber"
    Private Const gc_NoOfEntries As String = "nentriesallowed"
    Private Const gc_SlipBookUsed As String = "nused"
    Private Const gc_SlipBookSacno As String = "cexchcode"
    Private Const gc_SlipBookId As String = "nbooknumber"
    Private Const gc_SlipBookPrefix As String = "cslipbookprefix"
    Private Const gstrSlipBookMasterTable As String = "tblslipbook"
    Private Const gstrFirmNumberColumn As String = "cfirmnumber"
    Private ReadOnly gstrFirmNumberColumns As String() = {"cfirmnumber"}

    ' The screen's titles and messages.
    Private Const msgTitle As String = "ZENSATRO - Slip Book Details Master"
    Private Const MessageHeading As String = "ZENSATRO - Slip Book Details Master"
    Private Const Message As String = "ZENSATRO - Slip Book Details Master"
    Private NotInheritable Class common_Resources
        Public Const CmnSearchForm_cap As String = " Find : Slip Book Details Master "
        Public Const CmnBrowseForm_cap As String = "Browse : Slip Book Details Master"
    End Class
    Private NotInheritable Class FieldNames
        Public Const FrmLDSlipBookDetails_Field_Label As String = "Firm Number, Book Type, Slip Book, Book Number, Exchange"
        Public Const Common_Field_Labels As String = "Exchange§tblslipbook.cexchcode¥BookType§tblslipbook.cbooktype¥SlipBook§tblslipbook.cslipbook¥BookNumber§tblslipbook.nbooknumber"
    End Class
    Private NotInheritable Class ErrorResources
        Public Const Err_ChangeinField As String = "The grid's columns do not match its captions."
    End Class
    Private NotInheritable Class ConfirmationResources
        Public Const Cfr_Closing As String = "Do You want to exit this form ?"
    End Class
    Private NotInheritable Class gcMessages
        Public Const DuplicateNumbers As String = "End Number should be greater than Start Number"
        Public Const BookType As String = "Please select Firm Number"
        Public Const bookPrint As String = "Please select Exchange"
    End Class
    Private NotInheritable Class DefaultValidationRules
        Public Const [Integer] As String = "Integer"
    End Class

    ' The other pieces' modes and the grids' columns (the firm list's and the book grid's, as DisplayRecord takes them).
    Private NotInheritable Class gcVW
        Public Const gcViewModeView As String = "View"
        Public Const gcToolBarModeView As String = "Save"
    End Class
    Private NotInheritable Class gcView
        Public Const ServiceTypeVM As String = "Edit"
        Public Const AddVM As String = "Add"
    End Class
    Private NotInheritable Class gcDB
        Public Const OQ As String = "'"
        Public Const CQ As String = "''"
        Public Const DQ As String = "''"
        Public Const One As String = "1"
    End Class
    Private NotInheritable Class gcCond
        Public Const servicePriority As String = "{0}"
    End Class
    Private Enum gcComboEnum
        Common = 6
    End Enum
    Private Enum gcLDEvent
        BookType = 3
        other = 4
    End Enum
    Private NotInheritable Class gcDbHead
        Public Const firmcode As String = "FIRMNUMBER"
        Public Const CheckName As String = "Select"
        Public Const strFirmname As String = "ACPRNAME"
        Public Const name As String = "Code"
        Public Const bookType As String = "Book Type"
        Public Const bnciCode As String = "Slip Book"
        Public Const depository As String = "Book Number"
        Public Const branchId As String = "Exchange"
        Public Const SlipBookType As String = "Book Type"
        Public Const SlipBnciCode As String = "Slip Book"
        Public Const SlipDepository As String = "Book Number"
        Public Const SlipBranchId As String = "Exchange"
    End Class
End Class

Public Module LdGridExtensions
    ' The L&D grids' look: read-only rows with the filter row shown.
    <System.Runtime.CompilerServices.Extension>
    Public Sub LDGridUIFormat(ByVal grv As DevExpress.XtraGrid.Views.Grid.GridView, ByVal frm As XtraForm, ByVal pbReadOnly As Boolean, ByVal poA As Object,
                              ByVal poB As Object, ByVal pbB As Boolean, ByVal pbC As Boolean, ByVal pbD As Boolean)
        grv.OptionsBehavior.Editable = Not pbReadOnly
        grv.OptionsView.ShowAutoFilterRow = True
    End Sub
End Module

Namespace My
    Partial Friend Module MyProject
        Partial Friend NotInheritable Class MyForms
            ''' <summary>The slip book screen's name for the main menu window.</summary>
            Public ReadOnly Property FrmMdiParent As frmMenu
                Get
                    Return frmMenu
                End Get
            End Property
        End Class
    End Module
End Namespace
