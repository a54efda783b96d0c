' Partial form class for firm registration that declares grid check-box editors, wraps two private
' file-path fields in loosely typed properties, and holds setup and data-loading routines.
' OnInitialise builds the toolbar, validator and tooltip helpers and turns on the Print and
' Preview menu items. FillFirmNumber builds a firm query, optionally narrows and encrypts it, runs
' it through mcGlobal.AccessAnotherDbase and binds the result to the leFirmname lookup.
Imports CCMService.Common

Partial Public Class FrmRalsaRioRegistration
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

#Region " Windows Form Designer generated code "

    ''' <summary>
    ''' Repository check-box editors for grid columns; each is a separate instance, so settings
    ''' changed on one do not carry to the others.
    ''' </summary>
    Friend WithEvents RepositoryItemCheckEdit1603 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents RepositoryItemCheckEdit1604 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents RepositoryItemCheckEdit1605 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents RepositoryItemCheckEdit1606 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents RepositoryItemCheckEdit1607 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    ''' <summary>
    ''' Group panel that holds status-related controls, with LabelControl11 declared next to it.
    ''' </summary>
    Friend WithEvents grpctrlclstatus As DevExpress.XtraEditors.GroupControl
    Friend WithEvents LabelControl11 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents RepositoryItemCheckEdit1608 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents RepositoryItemCheckEdit1609 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents RepositoryItemCheckEdit1610 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents RepositoryItemCheckEdit1611 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents RepositoryItemCheckEdit1612 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents RepositoryItemCheckEdit1613 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents RepositoryItemCheckEdit1614 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents RepositoryItemCheckEdit1615 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents RepositoryItemCheckEdit2020 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents RepositoryItemCheckEdit2021 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents RepositoryItemCheckEdit2023 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents RepositoryItemCheckEdit2024 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents RepositoryItemCheckEdit2025 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents RepositoryItemCheckEdit2026 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents RepositoryItemCheckEdit2028 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents RepositoryItemCheckEdit2029 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents RepositoryItemCheckEdit2030 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents RepositoryItemCheckEdit2031 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents RepositoryItemCheckEdit2033 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents RepositoryItemCheckEdit2034 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents RepositoryItemCheckEdit1620 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents RepositoryItemCheckEdit1616 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents RepositoryItemCheckEdit1617 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents RepositoryItemCheckEdit1618 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents RepositoryItemCheckEdit1619 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents RepositoryItemCheckEdit1621 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents RepositoryItemCheckEdit1622 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents RepositoryItemCheckEdit1623 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents RepositoryItemCheckEdit1624 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents RepositoryItemCheckEdit1625 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents RepositoryItemCheckEdit1626 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents RepositoryItemCheckEdit1627 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents RepositoryItemCheckEdit1628 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents RepositoryItemCheckEdit1629 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents RepositoryItemCheckEdit1630 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents RepositoryItemCheckEdit1631 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents RepositoryItemCheckEdit1632 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents RepositoryItemCheckEdit1633 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents RepositoryItemCheckEdit1634 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents RepositoryItemCheckEdit1635 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents RepositoryItemCheckEdit1636 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents RepositoryItemCheckEdit1637 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents RepositoryItemCheckEdit1638 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents RepositoryItemCheckEdit1639 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents RepositoryItemCheckEdit1640 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents RepositoryItemCheckEdit1641 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents RepositoryItemCheckEdit1642 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents RepositoryItemCheckEdit1643 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit

#End Region

    ''' <summary>
    ''' Typed as Object so any value can be assigned, but the setter always stores it through CStr,
    ''' so the backing field mcsourcefile holds the string form.
    ''' </summary>
    Private Property pcSourceFile() As Object
        Get
            ' Returns the stored string boxed as Object; callers must convert it back before using
            ' it as text.
            Return mcsourcefile
        End Get
        Set(ByVal value As Object)
            mcsourcefile = CStr(value)
        End Set
    End Property

    ''' <summary>
    ''' Same pattern as pcSourceFile, backed by mctargetfile.
    ''' </summary>
    Private Property pcTargetFile() As Object
        Get
            Return mctargetfile
        End Get
        Set(ByVal value As Object)
            ' CStr throws an InvalidCastException for values that have no string conversion, so
            ' the field is left unchanged in that case.
            mctargetfile = CStr(value)
        End Set
    End Property

#Region "Procedures"

    ''' <summary>
    ''' Must run before the toolbar, validator or tooltip fields are used, since it creates the
    ''' instances that other code on the form reads.
    ''' </summary>
    Private Sub OnInitialise()
        mclstoolbar = New LDToolBar
        moclsValidate = New clsValidate
        moCcmTooltip = New CCMToolTipCtrl

        ' Caption for the selection count label, set here rather than in the designer.
        lblSelectedCount.Text = "Selected Records"

        'Enable all Form level Printing Menu
        moclsValidate.EnableMenu(barMgrUcc, True, cPrint, False)
        ' The same EnableMenu call is made for the preview entry as for print, so both report menu
        ' items on barMgrUcc share one state.
        moclsValidate.EnableMenu(barMgrUcc, True, cPreviewReport, False)

    End Sub

    ''' <summary>
    ''' Loads the firm list for the leFirmname lookup; on any exception the error is reported to the
    ''' user and the lookup keeps whatever data source it had before.
    ''' </summary>
    Private Sub FillFirmNumber()
        ' Declared outside the Try so the Finally block can reach it whether or not the query
        ' succeeded.
        Dim dt As DataTable = Nothing
        Try
            ' Returns distinct firms from the master view joined to the setup view, with the firm
            ' number turned into text by TO_CHAR. Because the WHERE clause keeps only rows with a
            ' matching setup record, the CASE expression yields 'N' for every returned row.
            Dim Withfirmno As String = "SELECT DISTINCT TO_CHAR(LDM.LDM_FIRM_NO) as LDM_FIRM_NO,LDM.LDM_FIRM_NAME_1 as LDM_FIRM_NAME_1,(CASE WHEN LDS.LDS_FIRM_NO is not null then 'N' else 'Y' end)as LDS_FIRM_NAME FROM EZCCM.LD_MASTER_RW_V LDM LEFT OUTER JOIN EZCCM.LD_SETUP_RW_V LDS ON LDM.LDM_FIRM_NO = LDS.LDS_FIRM_NO WHERE LDS.LDS_FIRM_NO is not null"
            ' The extra filter and the encryption step are applied only when otherdb equals 1; for
            ' any other value the plain query text is passed on unchanged.
            If mcGlobal.otherdb = 1 Then

                ' Rnd returns a Single in the range from 0 up to but not including 1, and that
                ' value is concatenated into the filter text.
                RandomNum = Rnd()
                Withfirmno = Withfirmno & "AND LDS.LDS_FIRM_NO in (select LDUM_FIRM_NO from EZCCM.LD_USER_MGT_RW_V where LDUM_USER_ID='" & RandomNum
                ' Logs the query text before encryption, so the log holds the readable SQL.
                Logger.WriteLog(LogCategory.INFO, "FrmRalsaRioRegistration :" & Withfirmno)
                ' The query is replaced by its encrypted form, and that form is what
                ' AccessAnotherDbase receives when otherdb is 1.
                Withfirmno = CommonCryptoEngine.EncryptSql(Withfirmno, "SQL_ENCRYPTION_KEY_PLACEHOLDER")

            End If
            ' The same otherdb value that chose the query form above is passed along, so the query
            ' text and its target database always come from one setting.
            dt = mcGlobal.AccessAnotherDbase(Withfirmno, mcGlobal.otherdb)

            ' Binding the DataTable lets the lookup show the LDM_FIRM_NO and LDM_FIRM_NAME_1
            ' columns defined in the query.
            leFirmname.Properties.DataSource = dt
        Catch ex As Exception
            ' Shows the exception through the shared error handler with this form as owner, so the
            ' failure does not leave the method.
            mcGlobal.ErrorMessage(ex, Me)
        Finally
            ' The null check covers the case where the query threw before dt was assigned.
            If dt IsNot Nothing Then dt.Dispose()
            dt = Nothing
        End Try
    End Sub

#End Region

#Region "Events"

#End Region

End Class
