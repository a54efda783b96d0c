' Holds the per-instance state of a DevExpress XtraForm and builds it: two read-only connection
' strings, a toolbar, validation and mail helper objects, an empty DataTable, status flags, and a
' large set of string fields for holder, nominee, guardian and FATCA identity values. Most of
' those identity values come in pairs, each plain field alongside a mask field. Many repository
' editor items are created as field initializers, so they already exist when the constructor body
' starts. The constructor first raises a wait indicator through WaitForm.Instance keyed to this
' form, then builds the designer controls, and then stores the instance in
' modFormInstances.CurrentCdslHolderMove. Dispose releases the designer component container and
' then defers to the base form.
Imports CCMService.Entity
Imports TORVEDOR.clsClientMaster
Imports TORVEDOR.clsbankdetails
Imports TORVEDOR.clsappdocumentstorage
Imports TORVEDOR.clstrandetails
Imports TORVEDOR.clstradetails
Imports TORVEDOR
Imports Renci.SshNet
Imports TORVEDOR.clsdpdetails
Imports System.Data.OleDb
Imports TORVEDOR.clsPOA
Imports TORVEDOR.clscdslgenerateorder
Imports DevExpress.XtraRichEdit
Imports CCMService.Common
Imports DevExpress.XtraEditors.Repository
Imports TORVEDOR.clsBcode
Imports TORVEDOR.clschilkatmailprocess
Partial Public Class frmcdslholdermove
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' VB runs field initializers like this one before the constructor body. So the toolbar,
    ''' helpers and every repository item below exist before the wait indicator is raised and before
    ''' InitializeComponent runs.
    ''' </summary>
    Private mtoolbar As New LDToolBar
    ''' <summary>
    ''' ReadOnly means this connection string can be assigned only here or in a constructor. No
    ''' other member can replace it at run time. gcCDSLconn on the next line follows the same rule.
    ''' </summary>
    Private ReadOnly gcLDconn As String = "UNREADABLE_2134"
    Private ReadOnly gcCDSLconn As String = "UNREADABLE_2134"
    ''' <summary>
    ''' ReadOnly fixes the reference to this validator for the life of the form. The object it
    ''' points to can still change internal state through its own members.
    ''' </summary>
    Private ReadOnly cmvalidate As New clsValidate
    Private mailer As New LDcommonFunctions
    ''' <summary>
    ''' Starts as a DataTable with no columns and no rows, not Nothing. Code that reads it before it
    ''' is filled sees zero rows instead of getting a null reference.
    ''' </summary>
    Private mdtdata As New DataTable
    ''' <summary>
    ''' Both flags start False. They stay False until some other member sets them, so any check made
    ''' before that sees the negative case.
    ''' </summary>
    Private IsValidEmail As Boolean = False
    Private mbstatusflag As Boolean = False
    Private mclsclientmaster As New TORVEDOR.clsClientMaster
    Private mclientmaster As String = ""
    Private ccomclno As String = ""
    Private mcdsldrn As String = ""
    Private unique_client_code As String = ""
    ''' <summary>
    ''' Zero until assigned. Code that tests for a chosen exchange must therefore treat 0 as the
    ''' unset value.
    ''' </summary>
    Private mnExchangeid As Integer = 0
    ''' <summary>
    ''' A class-level Dim in VB declares a Private field. This lnAccounttype and the other Dim
    ''' fields below have the same visibility as the Private ones.
    ''' </summary>
    Dim lnAccounttype As Long = 0
    Dim lcuccclientcategory As String = ""
    Dim lcfirmnumber As String = ""
    Dim lcinstitutionalclient As String = "UNREADABLE_2134"
    Dim lcState As String = ""
    ''' <summary>
    ''' ArrayList holds Object elements, so anything read back from mcDINUID or mcmaskDINUID must be
    ''' cast by the caller. Both lists start empty, and nothing here keeps their counts or indexes
    ''' in step.
    ''' </summary>
    Private mcDINUID As ArrayList = New ArrayList
    Private mcmaskDINUID As ArrayList = New ArrayList
    Private mbpreviewed As Boolean = False

    Private mbmodifyrecord As Boolean = False
    Private mbClientfilepath As Boolean = False

    ''' <summary>
    ''' New String(1284) {} allocates 1285 slots, indexed 0 through 1284. Every slot starts as
    ''' Nothing rather than "", so a slot read before it is written compares as Nothing, not as an
    ''' empty string.
    ''' </summary>
    Private mcrecordstatus() As String = New String(1284) {}
    ''' <summary>
    ''' Unlike the array above, these single string fields start as "". String concatenation and
    ''' equality checks on them therefore work before any value is loaded.
    ''' </summary>
    Private mccli_mobile As String = ""
    Private mccli_off_email1 As String = ""
    Private mccli_off_email2 As String = ""
    Private mccli_fh_holding_excdi As String = ""
    Private mccli_sh_holding_excdi As String = ""
    Private mccli_th_holding_excdi As String = ""
    Private mccli_fh_pan As String = ""
    Private mccli_sh_pan As String = ""
    Private mccli_th_pan As String = ""
    ''' <summary>
    ''' The kyc_name and last_name fields come in three parallel groups named first, sec and third.
    ''' Code that fills one holder's group needs to fill the matching group for each other holder it
    ''' handles.
    ''' </summary>
    Private mccli_first_holder_kyc_name As String = ""
    Private mccli_sec_holder_kyc_name As String = ""
    Private mccli_third_holder_kyc_name As String = ""
    Private mccli_first_holder_last_name As String = ""
    Private mccli_sec_holder_last_name As String = ""
    Private mccli_third_holder_last_name As String = ""
    ''' <summary>
    ''' mcDINUID1 and mcmaskDINUID1 hold single values, separate from the two ArrayLists declared
    ''' above.
    ''' </summary>
    Private mcDINUID1 As String = ""
    Private mcmaskDINUID1 As String = ""

    ''' <summary>
    ''' Each aadharnumber field here is declared next to a mask partner. The fh, sh and th prefixes
    ''' each get one pair, giving six fields in this kra block.
    ''' </summary>
    Dim mcfhkraaadharnumber As String = ""
    Dim mcfhkramaskaadharnumber As String = ""
    Dim mcshkraaadharnumber As String = ""
    Dim mcshkramaskaadharnumber As String = ""
    Dim mcthkraaadharnumber As String = ""
    Dim mcthkramaskaadharnumber As String = ""

    ''' <summary>
    ''' The corrId block repeats the same fh, sh and th layout: three plain and mask pairs.
    ''' </summary>
    Dim mcfhcorrIdaadharnumber As String = ""
    Dim mcfhcorrIdmaskaadharnumber As String = ""
    Dim mcshcorrIdaadharnumber As String = ""
    Dim mcshcorrIdmaskaadharnumber As String = ""
    Dim mcthcorrIdaadharnumber As String = ""
    Dim mcthcorrIdmaskaadharnumber As String = ""

    ''' <summary>
    ''' The PerId block repeats the layout again, so there are three parallel six-field blocks. A
    ''' change to one block's shape would need the same change in the others.
    ''' </summary>
    Dim mcfhPerIdaadharnumber As String = ""
    Dim mcfhPerIdmaskaadharnumber As String = ""
    Dim mcshPerIdaadharnumber As String = ""
    Dim mcshPerIdmaskaadharnumber As String = ""
    Dim mcthPerIdaadharnumber As String = ""
    Dim mcthPerIdmaskaadharnumber As String = ""

    ''' <summary>
    ''' The trailing cdsl markers group these fields. This block adds a gur pair after the fh, sh
    ''' and th pairs, making eight fields.
    ''' </summary>
    Dim mccdslfhaadharnumber As String = "" 'cdsl
    Dim mccdslfhmaskaadharnumber As String = "" 'cdsl
    Dim mccdslshaadharnumber As String = "" 'cdsl
    Dim mccdslshmaskaadharnumber As String = "" 'cdsl
    Dim mccdslthaadharnumber As String = "" 'cdsl
    Dim mccdslthmaskaadharnumber As String = "" 'cdsl
    Dim mccdslguraadharnumber As String = "" 'cdsl
    Dim mccdslgurmaskaadharnumber As String = "" 'cdsl

    ''' <summary>
    ''' Each of the numbered 1nm, 2nm and 3nm sets has four fields: a plain and mask pair plus a gur
    ''' plain and mask pair. That makes twelve fields across the three sets.
    ''' </summary>
    Dim mccdsl1nmaadharnumber As String = "" 'cdsl
    Dim mccdsl1nmmaskaadharnumber As String = "" 'cdsl
    Dim mccdsl1nmguraadharnumber As String = "" 'cdsl
    Dim mccdsl1nmgurmaskaadharnumber As String = "" 'cdsl
    Dim mccdsl2nmaadharnumber As String = "" 'cdsl
    Dim mccdsl2nmmaskaadharnumber As String = "" 'cdsl
    Dim mccdsl2nmguraadharnumber As String = "" 'cdsl
    Dim mccdsl2nmgurmaskaadharnumber As String = "" 'cdsl
    Dim mccdsl3nmaadharnumber As String = "" 'cdsl
    Dim mccdsl3nmmaskaadharnumber As String = "" 'cdsl
    Dim mccdsl3nmguraadharnumber As String = "" 'cdsl
    Dim mccdsl3nmgurmaskaadharnumber As String = "" 'cdsl

    ''' <summary>
    ''' The nsdl-marked block keeps only the plain and mask pair for each of 1nm, 2nm and 3nm, with
    ''' no gur fields. That makes six fields.
    ''' </summary>
    Dim mcnsdl1nmaadharnumber As String = "" 'nsdl
    Dim mcnsdl1nmmaskaadharnumber As String = "" 'nsdl
    Dim mcnsdl2nmaadharnumber As String = "" 'nsdl
    Dim mcnsdl2nmmaskaadharnumber As String = "" 'nsdl
    Dim mcnsdl3nmaadharnumber As String = "" 'nsdl
    Dim mcnsdl3nmmaskaadharnumber As String = "" 'nsdl

    ''' <summary>
    ''' FATCA group 1 has four idproof slots, each paired with a mask field. Groups 2 and 3 below
    ''' use the same shape, giving 24 fields in all.
    ''' </summary>
    Private mcfatca1idproof1 As String = ""
    Private mcmaskfatca1idproof1 As String = ""
    Private mcfatca1idproof2 As String = ""
    Private mcmaskfatca1idproof2 As String = ""
    Private mcfatca1idproof3 As String = ""
    Private mcmaskfatca1idproof3 As String = ""
    Private mcfatca1idproof4 As String = ""
    Private mcmaskfatca1idproof4 As String = ""

    ''' <summary>
    ''' Group 2 uses the same slot numbering 1 to 4 as group 1. Code that loops over slots can share
    ''' one index scheme across the groups.
    ''' </summary>
    Private mcfatca2idproof1 As String = ""
    Private mcmaskfatca2idproof1 As String = ""
    Private mcfatca2idproof2 As String = ""
    Private mcmaskfatca2idproof2 As String = ""
    Private mcfatca2idproof3 As String = ""
    Private mcmaskfatca2idproof3 As String = ""
    Private mcfatca2idproof4 As String = ""
    Private mcmaskfatca2idproof4 As String = ""

    ''' <summary>
    ''' Group 3 completes the three FATCA groups, again with four plain and mask pairs.
    ''' </summary>
    Private mcfatca3idproof1 As String = ""
    Private mcmaskfatca3idproof1 As String = ""
    Private mcfatca3idproof2 As String = ""
    Private mcmaskfatca3idproof2 As String = ""
    Private mcfatca3idproof3 As String = ""
    Private mcmaskfatca3idproof3 As String = ""
    Private mcfatca3idproof4 As String = ""
    Private mcmaskfatca3idproof4 As String = ""

    ''' <summary>
    ''' Each repository item is a separate object created with the form instance. An editor only
    ''' changes what a grid shows once it is assigned to a column or cell.
    ''' </summary>
    Private repochk1 As New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
    Private repoimgcbo1 As New DevExpress.XtraEditors.Repository.RepositoryItemImageComboBox()
    Private repogle1 As New DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit()
    Private repogle2 As New DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit()
    Private repocbo1 As New DevExpress.XtraEditors.Repository.RepositoryItemComboBox()
    Private repogle3 As New DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit()
    Private repogle4 As New DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit()
    Private repogle5 As New DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit()
    Private repogle6 As New DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit()
    Private repochk2 As New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
    Private repogle7 As New DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit()
    Private repogle8 As New DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit()
    Private repogle9 As New DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit()
    Private repogle10 As New DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit()
    Private repogle11 As New DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit()
    Private repogle12 As New DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit()
    Private repogle13 As New DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit()
    Private repoimgcbo2 As New DevExpress.XtraEditors.Repository.RepositoryItemImageComboBox()
    Private repogle14 As New DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit()
    Private repocbo2 As New DevExpress.XtraEditors.Repository.RepositoryItemComboBox()
    Private repocbo3 As New DevExpress.XtraEditors.Repository.RepositoryItemComboBox()
    Private repogle15 As New DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit()
    Private repogle16 As New DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit()
    Private repocbo4 As New DevExpress.XtraEditors.Repository.RepositoryItemComboBox()
    Private repogle17 As New DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit()

    ''' <summary>
    ''' The repotxtkra text editors, with repokramstatus and repogle18 to repogle21 among them, form
    ''' a separate editor set from the numbered repogle, repocbo and repochk items above.
    ''' </summary>
    Private repotxtkrapan As New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit()
    Private repotxtkrauid As New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit()
    Private repotxtkraRelId As New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit()
    Private repotxtkraRelationship As New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit()
    Private repotxtkraname As New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit()
    Private repotxtkraadd1 As New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit()
    Private repotxtkraadd2 As New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit()
    Private repotxtkraadd3 As New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit()
    Private repotxtkrapin As New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit()
    Private repotxtkracity As New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit()
    Private repotxtkraotherstate As New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit()
    ''' <summary>
    ''' repokramstatus is a GridLookUpEdit, unlike the plain text editors around it. Its lookup
    ''' needs a data source and display and value members before it can show choices.
    ''' </summary>
    Private repokramstatus As New DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit()
    Private repogle18 As New DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit()
    Private repogle19 As New DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit()
    Private repotxtkradesignation As New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit()
    Private repotxtkramobileno As New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit()
    Private repotxtkraemailid As New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit()
    Private repotxtkranameasperpan As New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit()
    Private repotxtkraeid As New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit()
    Private repotxtkrarefid As New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit()
    Private repotxtkrarefcode As New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit()
    Private repocbo5 As New DevExpress.XtraEditors.Repository.RepositoryItemComboBox()
    Private repocbo6 As New DevExpress.XtraEditors.Repository.RepositoryItemComboBox()
    Private repogle20 As New DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit()
    Private repogle21 As New DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit()


    ''' <summary>
    ''' The repolenom editors cover nominee fields. Relationship, residual, country and status use
    ''' GridLookUpEdit, minor and uidverification use CheckEdit, dob uses DateEdit, and the rest use
    ''' TextEdit.
    ''' </summary>
    Private repolenomrelationship As New DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit()
    Private repolenomresidual As New DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit()
    Private repolenomminor As New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
    Private repolenomcountry As New DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit()
    Private repolenomstatus As New DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit()
    Private repolenomfname As New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit()
    Private repolenommname As New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit()
    Private repolenomlname As New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit()
    Private repolenomadd1 As New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit()
    Private repolenomadd2 As New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit()
    Private repolenomadd3 As New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit()
    Private repolenomPin As New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit()
    Private repolenomCity As New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit()
    Private repolenomState As New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit()
    Private repolenomPan As New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit()
    Private repolenomEmail As New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit()
    Private repolenomFax As New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit()
    Private repolenomISD As New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit()
    Private repolenomPhone As New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit()
    Private repolenomUID As New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit()
    Private repolenomuidverification As New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
    Private repolenomRelid As New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit()
    ''' <summary>
    ''' A RepositoryItemDateEdit edits date values, so the grid cell it serves should be bound to a
    ''' date-typed column.
    ''' </summary>
    Private repolenomdob As New DevExpress.XtraEditors.Repository.RepositoryItemDateEdit()


    ''' <summary>
    ''' PerShare is a plain TextEdit. Nothing here restricts it to numbers, so any numeric rule on
    ''' this value has to be applied where the value is read.
    ''' </summary>
    Private repolenomPerShare As New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit()
    Private repolenomReason As New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit()
    ''' <summary>
    ''' These two declarations omit the empty parentheses after the type name. In VB that still
    ''' calls the parameterless constructor.
    ''' </summary>
    Private repoleNomPassportOCI As New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Private repoleNomDrivingLic As New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    ''' <summary>
    ''' The repolenomguar editors mirror the repolenom layout field by field, with the same editor
    ''' kinds for the matching fields. A new nominee field would need its guardian counterpart here
    ''' as well.
    ''' </summary>
    Private repolenomguarrelationship As New DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit()
    Private repolenomguarresidual As New DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit()
    Private repolenomguarcountry As New DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit()
    Private repolenomguarstatus As New DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit()
    Private repolenomguarfname As New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit()
    Private repolenomguarmname As New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit()
    Private repolenomguarlname As New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit()
    Private repolenomguaradd1 As New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit()
    Private repolenomguaradd2 As New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit()
    Private repolenomguaradd3 As New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit()
    Private repolenomguarPin As New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit()
    Private repolenomguarCity As New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit()
    Private repolenomguarState As New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit()
    Private repolenomguarPan As New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit()
    Private repolenomguarEmail As New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit()
    Private repolenomguarFax As New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit()
    Private repolenomguarISD As New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit()
    Private repolenomguarPhone As New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit()
    Private repolenomguarUID As New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit()
    Private repolenomguaruidverification As New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
    Private repolenomguarRelid As New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit()

    ''' <summary>
    ''' PerShare and Reason close the guardian set, matching the last two entries of the nominee
    ''' set.
    ''' </summary>
    Private repolenomguarPerShare As New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit()
    Private repolenomguarReason As New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit()


    ''' <summary>
    ''' The repolecdslholder editors use GridLookUpEdit for country, PanVerCode and aicode, and
    ''' plain text editors for the name, address and contact fields.
    ''' </summary>
    Private repolecdslholdercountry As New DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit()
    Private repolecdslholderPanVerCode As New DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit()
    Private repolecdslholderaicode As New DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit()
    Private repolecdslholdertitle As New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit()
    Private repolecdslholdersuffix As New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit()
    Private repolecdslholderitcircle As New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit()
    Private repolecdslholderreason As New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit()
    Private repolecdslholderfname As New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit()
    Private repolecdslholdermname As New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit()
    Private repolecdslholderlname As New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit()
    Private repolecdslholderlfahusname As New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit()
    Private repolecdslholderadd1 As New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit()
    Private repolecdslholderadd2 As New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit()
    Private repolecdslholderadd3 As New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit()
    Private repolecdslholderPin As New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit()
    Private repolecdslholderCity As New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit()
    Private repolecdslholderState As New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit()
    Private repolecdslholderPan As New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit()
    Private repolecdslholderEmail As New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit()
    ''' <summary>
    ''' Dob again uses a RepositoryItemDateEdit, so its grid column should carry date values.
    ''' </summary>
    Private repolecdslholderDob As New DevExpress.XtraEditors.Repository.RepositoryItemDateEdit()
    Private repolecdslholderISD As New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit()
    Private repolecdslholderPhone As New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit()
    Private repolecdslholderUID As New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit()
    ''' <summary>
    ''' repocdslholderuidverification is a GridLookUpEdit, whereas the nominee and guardian
    ''' uidverification editors are CheckEdits. This column therefore picks from a lookup list
    ''' rather than holding a true or false value.
    ''' </summary>
    Private repocdslholderuidverification As New DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit()

    ''' <summary>
    ''' The order matters here. The wait indicator goes up before InitializeComponent, so it is
    ''' showing while the designer controls are built. The form is stored in the module only after
    ''' those controls exist.
    ''' </summary>
    Sub New()
        ' The indexer takes a string key and this form and is assigned True. Setting it to False
        ' is what lowers the indicator.
        WaitForm.Instance("UNREADABLE_1213146", Me) = True
        InitializeComponent()
        ' Assigning here replaces any form stored earlier, so the most recently constructed
        ' instance is the one modFormInstances refers to.
        modFormInstances.CurrentCdslHolderMove = Me
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
      Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' components is Nothing when the designer created no components, and the check avoids
        ' calling Dispose on it then. When disposing is False, the finalizer path, managed
        ' components are left alone.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base Dispose runs on every call, whether disposing is True or False, so the form's
        ' own resources are always released.
        MyBase.Dispose(disposing)
    End Sub

End Class
