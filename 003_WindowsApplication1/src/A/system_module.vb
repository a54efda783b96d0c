' Holds the application's process-wide state as public module-level fields: connection strings
' grouped by data area, user-role and control flags, menu selection, paper-tray values, the
' config-file location with its loaded flag, and values kept per screen. Every field is
' initialised the first time the module is touched. Many defaults come from StringTable.GetString
' lookups, so StringTable must already work at that moment. Module fields are shared statics, so
' any form reads whatever another form last wrote, and nothing here synchronises that access. The
' two functions at the end apply fixed chains of substring substitutions taken from the same
' string table.
Imports WindowsApplication1
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports System.Drawing.Printing
Imports CommonTools
Imports System.IO
Imports System.Reflection
Imports Oracle.ManagedDataAccess.Client
Imports Oracle.ManagedDataAccess.Types

Imports TORVEDOR.FunctionList

Namespace Global.A
Partial Module system_module
    ''' <summary>
    ''' Starts as ModeType.Normal. Nothing in this module changes it, so any other mode only appears
    ''' once code elsewhere assigns this shared field.
    ''' </summary>
    Public CurrentMode As ModeType = ModeType.Normal
    Public ConfigValue As String = String.Empty
    ' -------------------- Variabel Connection String Queue ----------------------
    Public QueueConnection1 As String = String.Empty
    Public QueueConnection2 As String = String.Empty
    ''' <summary>
    ''' In VB the number in an array declaration is the upper bound, not the size, so this holds
    ''' three slots (indices 0 to 2). ParameterConnectionParts is declared the same way and also has
    ''' three slots.
    ''' </summary>
    Public QueueConnectionParts(2) As String
    ' -------------------- Variabel Connection String Master Data ----------------------
    Public MasterConnection1 As String = String.Empty
    ''' <summary>
    ''' All the numbered connection-string fields below start empty and stay empty until something
    ''' assigns them, so code that reads one before configuration has run gets an empty string.
    ''' </summary>
    Public MasterConnection2 As String = String.Empty
    Public MasterConnection3 As String = String.Empty
    Public MasterConnection4 As String = String.Empty
    Public MasterConnection5 As String = String.Empty
    Public MasterConnection6 As String = String.Empty
    Public MasterConnection7 As String = String.Empty
    Public MasterConnection8 As String = String.Empty
    Public MasterConnection9 As String = String.Empty
    Public MasterConnection10 As String = String.Empty
    Public MasterConnection11 As String = String.Empty
    Public MasterConnection12 As String = String.Empty
    Public MasterConnection13 As String = String.Empty
    Public MasterConnection14 As String = String.Empty
    Public MasterConnection15 As String = String.Empty
    Public MasterConnection16 As String = String.Empty
    Public MasterConnection17 As String = String.Empty
    ' -------------------- Variabel Connection String Transaction Data ----------------------
    Public TransactionConnection1 As String = String.Empty
    Public TransactionConnection2 As String = String.Empty
    Public TransactionConnection3 As String = String.Empty
    Public TransactionConnection4 As String = String.Empty
    Public TransactionConnection5 As String = String.Empty
    Public TransactionConnection6 As String = String.Empty
    Public TransactionConnection7 As String = String.Empty
    Public TransactionConnection8 As String = String.Empty
    Public TransactionConnection9 As String = String.Empty
    Public TransactionConnection10 As String = String.Empty
    Public TransactionConnection11 As String = String.Empty
    Public TransactionConnection12 As String = String.Empty
    Public TransactionConnection13 As String = String.Empty
    Public TransactionConnection14 As String = String.Empty
    Public TransactionConnection15 As String = String.Empty
    Public TransactionConnection16 As String = String.Empty
    ' -------------------- Variabel Connection String Parameter Data ----------------------
    Public ParameterConnectionParts(2) As String
    Public ParameterConnection1 As String = String.Empty
    Public ParameterConnection2 As String = String.Empty
    Public ParameterConnection3 As String = String.Empty
    Public ParameterConnection4 As String = String.Empty
    Public ParameterConnection5 As String = String.Empty
    Public ParameterConnection6 As String = String.Empty
    Public ParameterConnection7 As String = String.Empty
    Public ParameterConnection8 As String = String.Empty
    Public ParameterConnection9 As String = String.Empty
    Public ParameterConnection10 As String = String.Empty
    Public ParameterConnection11 As String = String.Empty
    Public ParameterConnection12 As String = String.Empty
    Public ParameterConnection13 As String = String.Empty
    Public ParameterConnection14 As String = String.Empty
    Public ParameterConnection15 As String = String.Empty
    Public ParameterConnection16 As String = String.Empty
    Public ParameterConnection17 As String = String.Empty
    Public ParameterConnection18 As String = String.Empty
    ' -------------------- Variabel Connection String Sistem Control Data ----------------------
    Public ControlConnection1 As String = String.Empty
    Public ControlConnection2 As String = String.Empty
    Public ControlConnection3 As String = String.Empty
    Public ControlConnection4 As String = String.Empty
    Public ControlConnection5 As String = String.Empty
    Public ControlConnection6 As String = String.Empty
    Public ControlConnection7 As String = String.Empty
    Public ControlConnection8 As String = String.Empty
    Public ControlConnection9 As String = String.Empty
    Public ControlConnection10 As String = String.Empty
    Public ControlConnection11 As String = String.Empty
    ' -------------------- Variabel Connection String Web Service Data ----------------------
    Public WebServiceConnection1 As String = String.Empty
    Public WebServiceConnection2 As String = String.Empty
    Public WebServiceConnection3 As String = String.Empty
    ' -------------------- Variabel Connection String Amano Payroll Data ----------------------
    Public AmanoConnection1 As String = String.Empty
    Public AmanoConnection2 As String = String.Empty
    Public AmanoConnection3 As String = String.Empty
    ' -------------------- Variabel Connection String Master SDM ----------------------
    Public SdmConnection1 As String = String.Empty
    Public SdmConnection2 As String = String.Empty
    Public SdmConnection3 As String = String.Empty
    Public SdmConnection4 As String = String.Empty
    ' -------------------- Variabel Connection String Payroll Data ----------------------
    Public PayrollConnection1 As String = String.Empty
    Public PayrollConnection2 As String = String.Empty
    Public PayrollConnection3 As String = String.Empty
    Public PayrollConnection4 As String = String.Empty
    ' -------------------- Variable Connection String De!ault jika Connection  gagal ----------------------
    Public DefaultConnection1 As String = StringTable.GetString(2134)
    Public DefaultConnection2 As String = StringTable.GetString(2134)
    Public DefaultConnection3 As String = StringTable.GetString(2134)
    Public DefaultConnection4 As String = StringTable.GetString(2134)
    Public DefaultConnection5 As String = StringTable.GetString(2193)
    Public DefaultConnection6 As String = StringTable.GetString(2193)
    ' -------------------- Variabel path encrypt ----------------------
    Public EncryptPath As String = String.Empty
    ' -------------------- Variabel Waktu Maximal untuk Login Password ----------------------
    Public MaxLoginTime As Integer = 618
    ''' <summary>
    ''' The array is sized from MaxLoginTime once, at initialisation: with 618 it has 619 slots (0
    ''' to 618). Assigning MaxLoginTime a new value later does not resize this array, so keep the
    ''' two in step by hand if either changes.
    ''' </summary>
    Public LoginTimeSlots(MaxLoginTime) As String
    ' -------------------- Variabel Waktu Session Timeout ----------------------
    Public SessionTimeout As Integer = 1800
    ' -------------------- Variabel Login PT Zenvovel ----------------------
    Private LoginValue1 As String = String.Empty
    ' -------------------- Variabel Login PT Zenvovel ----------------------
    Public LoginValue2 As String = String.Empty
    ' -------------------- Variabel Login PT Zenvovel ----------------------
    Public LoginValue3 As String = String.Empty
    ' -------------------- Variabel Anti SQL Injection - Data type parameter ----------------------
    Public ParamTypeCheck1 As String = String.Empty
    Public ParamTypeCheck2 As String = String.Empty
    Public ParamTypeCheck3 As String = String.Empty
    Public ParamTypeCheck4 As String = String.Empty
    ' -------------------- Variabel Anti SQL Injection - Data type transaction & instruction ----------------------
    Public TransactionTypeCheck1 As String = String.Empty
    Public TransactionTypeCheck2 As String = String.Empty
    Public TransactionTypeCheck3 As String = String.Empty
    Public TransactionTypeCheck4 As String = String.Empty
    ' -------------------- Variabel Anti SQL Injection - Data type Proses Control ----------------------
    Public ProcessTypeCheck1 As String = String.Empty
    Public ProcessTypeCheck2 As String = String.Empty
    Public ProcessTypeCheck3 As String = String.Empty
    Public ProcessTypeCheck4 As String = String.Empty
    ' -------------------- Variabel module_param.vb ----------------------
    Dim ParamValue1 As String = String.Empty
    ''' <summary>
    ''' Dim at module level declares a Private field. ParamValue1 to 11 can only be reached from
    ''' inside this module, unlike the Public fields around them.
    ''' </summary>
    Dim ParamValue2 As String = String.Empty
    Dim ParamValue3 As String = String.Empty
    Dim ParamValue4 As String = String.Empty
    Dim ParamValue5 As String = String.Empty
    Dim ParamValue6 As String = String.Empty
    Dim ParamValue7 As String = String.Empty
    Dim ParamValue8 As String = String.Empty
    Dim ParamValue9 As String = String.Empty
    Dim ParamValue10 As String = String.Empty
    Dim ParamValue11 As String = String.Empty
    ' -------------------- Variabel module_param.vb ----------------------
    Public ParamCollection As New Collection
    ' -------------------- Variabel yang akan digunakan berdasarkan user yang dipakai saat ini ----------------------
    Public UserByZenvovel As Boolean = False                                   ' User by Zenvovel
    ''' <summary>
    ''' These role flags are independent Booleans all starting False. Nothing here makes them
    ''' exclusive, so several can be True at once, and whatever sets them must also clear stale
    ''' ones.
    ''' </summary>
    Public UserByRequest As Boolean = False                                    ' User by Request
    Public UserByRelease As Boolean = False                                    ' User by Release
    Public UserByEngineering As Boolean = False                                ' User by Engineering
    Public UserByCosting As Boolean = False                                    ' User by Costing
    ' -------------------- Variabel yang akan digunakan untuk controling user ----------------------
    Public UserControl1 As Integer = 0
    ''' <summary>
    ''' UserControl1 to 3 are public, but UserControl4, declared with Dim, is private to this
    ''' module.
    ''' </summary>
    Public UserControl2 As Integer = 0
    Public UserControl3 As Integer = 0
    Dim UserControl4 As Integer = 0
    ' -------------------- Variabel raise event enable/disable papper tray by page size ----------------------
    Public PaperTray1 As Long = 0
    ''' <summary>
    ''' The tray values are Long rather than Integer and all start at 0, which holds until a caller
    ''' stores a real value.
    ''' </summary>
    Public PaperTray2 As Long = 0
    Public PaperTray3 As Long = 0
    Public PaperTray4 As Long = 0
    Public PaperTray5 As Long = 0
    ' -------------------- Variabel Global Menu Name ----------------------
    Public MenuName As String = StringTable.GetString(2134)

    ''' <summary>
    ''' MenuCaption starts empty, while MenuName above gets a string-table default, so a caption
    ''' read before any menu is chosen comes back empty.
    ''' </summary>
    Public MenuCaption As String = String.Empty
    ' -------------------- Variabel Global Sub Menu Name ----------------------
    Public SubMenuName As String = String.Empty
    Public SubMenuCaption As String = String.Empty
    ''' <summary>
    ''' SubMenuIndex starts at 0, so "no sub-menu chosen yet" cannot be told apart from the first
    ''' entry by this value alone.
    ''' </summary>
    Public SubMenuIndex As Integer = 0

    Public MenuTag As String = String.Empty

    ''' <summary>
    ''' MenuKey uses the same string-table default as MenuName and many other fields here, so a
    ''' field still holding that value may simply never have been assigned.
    ''' </summary>
    Public MenuKey As String = StringTable.GetString(2134)
    ' -------------------- Variable Master Data Column ----------------------
    Dim MasterColumnTypes(218) As VariantType
    ' -------------------- Variable Value Local DropDownList/ITHolidays/ITForm ----------------------
    Public LocalDropDownValue As String = String.Empty
    ''' <summary>
    ''' The flag starts False alongside an empty value, so callers can use the flag, not the string,
    ''' to tell whether a local drop-down value was supplied.
    ''' </summary>
    Public LocalDropDownFlag As Boolean = False
    ' -------------------- Variable PI iwa ----------------------
    Public PiValue1 As String = String.Empty
    Public PiValue2 As String = String.Empty
    Public PiValue3 As String = String.Empty
    Public PiValue4 As String = StringTable.GetString(2134)
    Public PiValue5 As String = String.Empty
    Public PiValue6 As String = StringTable.GetString(2134)


    ''' <summary>
    ''' One OracleConnection is built at module initialisation with no connection string and is not
    ''' opened. Every caller shares this single object, so its open or closed state and its
    ''' connection string are shared too.
    ''' </summary>
    Public OracleConn As New OracleConnection()
    ' ------------------------------------------------------ GLOBAL VARIABLES ------------------------------------------------------
    Public GlobalValue1 As String = StringTable.GetString(2134)
    ''' <summary>
    ''' GlobalValue fields mix two starting states: some begin empty and others take the shared
    ''' string-table default. Code that tests for "unset" must know which of the two a given field
    ''' uses.
    ''' </summary>
    Public GlobalValue2 As String = StringTable.GetString(2134)
    Public GlobalValue3 As String = String.Empty
    Public GlobalValue4 As String = String.Empty
    Public GlobalValue5 As String = String.Empty
    Public GlobalValue6 As String = String.Empty
    Public GlobalValue7 As String = String.Empty
    Public GlobalValue8 As String = String.Empty
    Public GlobalValue9 As String = StringTable.GetString(2134)
    Public GlobalValue10 As String = String.Empty
    Public GlobalValue11 As String = StringTable.GetString(2134)
    Public GlobalValue12 As String = StringTable.GetString(2134)
    Public GlobalValue13 As String = StringTable.GetString(2134)
    Public GlobalValue14 As String = StringTable.GetString(2134)
    Public GlobalValue15 As String = StringTable.GetString(2134)
    Public GlobalValue16 As String = StringTable.GetString(2134)
    Public TypeOfZenvovel As String = String.Empty
    Public TitleOfTypeZenvovel As String = String.Empty
    Public GlobalValue17 As String = String.Empty
    ''' <summary>
    ''' ApplicationName starts empty and keeps that value until something assigns it, so a title
    ''' built from it before then has nothing in that part.
    ''' </summary>
    Public ApplicationName As String = String.Empty ' Nama Applikasi & System
    Public GlobalValue18 As String = StringTable.GetString(2134)
    Public GlobalValue19 As String = StringTable.GetString(2134)
    Public GlobalValue20 As String = StringTable.GetString(2134)
    Public GlobalValue21 As String = String.Empty
    Public GlobalValue22 As String = String.Empty

    Public GlobalValue23 As String = StringTable.GetString(2134)
    Public GlobalValue24 As String = StringTable.GetString(2134)
    Public GlobalValue25 As String = StringTable.GetString(2134)
    Public GlobalValue26 As String = StringTable.GetString(2134)

    ' ITForm
    Public ITFormValue1 As String = String.Empty
    Public ITFormValue2 As String = String.Empty
    Public ITFormValue3 As String = StringTable.GetString(2134)
    ' ITOF
    Public ITOFEnabled As Boolean = True
    ''' <summary>
    ''' Private backing field for the ITOFFlag property below. It is a separate value from the
    ''' public ITOFEnabled, which starts True while this starts False.
    ''' </summary>
    Private itofFlagValue As Boolean = False

    ' All Sales
    Public SalesValue As String = StringTable.GetString(2134)
    ''' <summary>
    ''' These four connection strings start empty, unlike most values in this block, which begin
    ''' with a string-table default.
    ''' </summary>
    Public MasterITSalesConnection As String = String.Empty ' Connection String Master ITSales
    Public SimulationITSalesZenvovelConnection As String = String.Empty ' Connection String Simulation ITSalesZenvovel
    Public SimulationITSalesBlenderConnection As String = String.Empty ' Connection String Simulation ITSalesBlender
    Public SimulationITSalesBoilerConnection As String = String.Empty ' Connection String Simulation ITSalesBoiler

    Public MasterItemPage As String = StringTable.GetString(2134)  ' -> Halaman Master Item
    Public MasterItemRangePage As String = StringTable.GetString(2134)  ' -> Halaman Master Item Range
    Public SalesValue2 As String = StringTable.GetString(2193)

    ' Product
    Public ProductValue As String = StringTable.GetString(2134)
    Public ProductFlag1 As Boolean = True
    Public ProductFlag2 As Boolean = False

    Public ProductValue2 As String = StringTable.GetString(2134)
    ''' <summary>
    ''' Filled from its own string-table entry when the module initialises, so it keeps that value
    ''' unless code replaces it at run time.
    ''' </summary>
    Public ServerSharePath As String = StringTable.GetString(6609571)
    Public ProductValue3 As String = StringTable.GetString(2134)

    ' Product Qty
    Public ProductQty As Integer = 0
    Public ProductQtyValue As String = StringTable.GetString(2134)

    ' Drawing Data
    Public DrawingData As String = String.Empty

    ' ITRequest
    Public RequestValue1 As String = String.Empty
    Public RequestValue2 As String = String.Empty
    Public RequestValue3 As String = String.Empty
    Public RequestValue4 As String = String.Empty
    Public RequestValue5 As String = String.Empty
    Public RequestValue6 As String = String.Empty
    Public RequestValue7 As String = String.Empty
    Public RequestValue8 As String = String.Empty
    Public RequestValue9 As String = String.Empty
    ' ITESchedule
    Public ScheduleValue1 As String = String.Empty
    Public ScheduleValue2 As String = String.Empty
    Public ScheduleValue3 As String = String.Empty
    Public ScheduleValue4 As String = String.Empty
    Public ScheduleValue5 As String = String.Empty
    Public ScheduleValue6 As String = String.Empty
    Public ScheduleValue7 As String = String.Empty
    Public ScheduleValue8 As String = String.Empty
    Public ScheduleValue9 As String = String.Empty
    Public ScheduleValue10 As String = String.Empty
    Public ScheduleValue11 As String = String.Empty
    Public ScheduleValue12 As String = String.Empty
    Public ScheduleCount As Integer = 0
    Public ScheduleFlag1 As Boolean = False
    Public ScheduleFlag2 As Boolean = False
    ' ITOrder Management
    Public OrderValue1 As String = StringTable.GetString(2134)
    Public OrderValue2 As String = StringTable.GetString(2134)
    ''' <summary>
    ''' Unlike the OrderValue fields around it, this takes a dedicated string-table entry as its
    ''' default.
    ''' </summary>
    Public ITMasterForm As String = StringTable.GetString(1233532)  ' ITMasterForm
    Public OrderValue3 As String = String.Empty
    Public OrderValue4 As String = String.Empty
    Public OrderValue5 As String = String.Empty
    Public OrderValue6 As String = String.Empty
    Public OrderValue7 As String = String.Empty
    Public OrderValue8 As String = String.Empty
    Public OrderValue9 As String = String.Empty
    Public OrderValue10 As String = String.Empty
    Public OrderValue11 As String = String.Empty
    Public OrderValue12 As String = String.Empty


    ' Connection String di file config.ini
    Public ConfigConnectionString As String = StringTable.GetString(2134)
    ''' <summary>
    ''' Built by plain concatenation of Application.StartupPath and a string-table suffix.
    ''' StartupPath has no trailing separator, so the suffix must supply it. The value is computed
    ''' once at initialisation, tying the file to the folder of the running executable.
    ''' </summary>
    Public ConfigFilePath As String = Application.StartupPath + StringTable.GetString(6609604)

    ''' <summary>
    ''' Starts False, so code elsewhere can test it to see whether configuration has been read yet.
    ''' </summary>
    Public ConfigLoaded As Boolean = False

    ''' <summary>
    ''' One clsconnection instance is created when the module initialises and shared by every caller
    ''' for the life of the process.
    ''' </summary>
    Public DllConnection As New TORVEDOR.clsconnection
    ' ----------------------------------------------
    Public ConfigValue1 As String = StringTable.GetString(2134)
    Public ConfigValue2 As String = StringTable.GetString(2134)
    ''' <summary>
    ''' ConfigValue3 and ConfigValue4 take their own string-table entries, while ConfigValue1 and 2
    ''' take the common default and ConfigValue5 starts empty.
    ''' </summary>
    Public ConfigValue3 As String = StringTable.GetString(38015)
    Public ConfigValue4 As String = StringTable.GetString(38878)
    Public ConfigValue5 As String = String.Empty
    Public IniValue1 As String = ""
    Public IniValue2 As String = ""
    Public IniValue3 As String = ""
    Public IniValue4 As String = ""
    ''' <summary>
    ''' IniCount starts at 0. Nothing in this module changes it; any other value comes from code
    ''' elsewhere.
    ''' </summary>
    Public IniCount As Integer = 0
    ' ----------------------------------------------
    Public ExtraValue1 As String = StringTable.GetString(2134)
    Public ExtraValue2 As String = StringTable.GetString(2134)
    Public ExtraValue3 As String = StringTable.GetString(2134)

    ''' <summary>
    ''' A plain pass-through to itofFlagValue with no check and no change notification, so setting
    ''' it has no side effects here.
    ''' </summary>
    Public Property ITOFFlag As Boolean
        Get
            Return itofFlagValue
        End Get
        Set(value As Boolean)
            itofFlagValue = value
        End Set
    End Property

    ''' <summary>
    ''' There is no As clause, so the result is typed Object and callers get a late-bound value.
    ''' Calling ToString on a Nothing argument throws NullReferenceException. The three Replace
    ''' calls run left to right, each on the previous output, so text produced by an earlier swap
    ''' can be changed again by a later one; keep this order when editing. String.Replace is ordinal
    ''' and case-sensitive.
    ''' </summary>
    Public Function ReplaceSpecialChars(text As String)
        Return text.ToString.Replace(StringTable.GetString(1144529), StringTable.GetString(1797159)).Replace(StringTable.GetString(67749), StringTable.GetString(5077114)).Replace(StringTable.GetString(6587220), StringTable.GetString(6587229))
    End Function
    ''' <summary>
    ''' Like ReplaceSpecialChars, it returns Object and throws on Nothing. It applies four chained
    ''' replacements in order. It searches for two of the same string-table keys (67749 and 1144529)
    ''' but swaps them for different entries, and takes them in a different order, so the two
    ''' functions give different output for the same input and cannot stand in for each other.
    ''' </summary>
    Public Function ReplaceSpecialCharsEx(text As String)
        Return text.ToString.Replace(StringTable.GetString(6587238), StringTable.GetString(6587241)).Replace(StringTable.GetString(67749), StringTable.GetString(3646394)).Replace(StringTable.GetString(1144529), StringTable.GetString(6587244)).Replace(StringTable.GetString(71313), StringTable.GetString(6587247))
    End Function
End Module
End Namespace
