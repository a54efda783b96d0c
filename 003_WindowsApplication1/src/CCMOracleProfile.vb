''' <summary>
''' Holds fixed text and names as private strings, with no methods that use them. CCMOracleProfile
''' builds status labels on a yellow-highlight HTML span and copies a passport reminder into six
''' fields. DalvezoBlockSeries names two Oracle package procedures. The two device-broking classes
''' set a table name, an aliased SQL column list and column or screen names in Sub New.
''' </summary>
Public Class CCMOracleProfile
    ''' <summary>
    ''' Opens a span with a yellow background; the status labels below start with it and add their
    ''' own closing tag.
    ''' </summary>
    Private ERROR_HIGHLIGHT_START As String = "<span style='background-color:yellow'>"
    Private MSG_PASSPORT_ENTRY As String = "Please make sure passport number is entered for NRI and FII Client Types in the CCM option Basic Data Tab Under Identification Section"
    ''' <summary>
    ''' Instance field initializers run in declaration order, so ERROR_HIGHLIGHT_START is already
    ''' set here; if it moved below this line it would still be Nothing, and &amp; would treat it as
    ''' empty, leaving just "ENTERED&lt;/span&gt;".
    ''' </summary>
    Private STATUS_ENTERED As String = ERROR_HIGHLIGHT_START & "ENTERED</span>"
    ''' <summary>
    ''' Each numbered field copies MSG_PASSPORT_ENTRY, so that field must stay declared above them
    ''' all.
    ''' </summary>
    Private MSG_PASSPORT_ENTRY1 As String = MSG_PASSPORT_ENTRY
    Private MSG_PASSPORT_ENTRY2 As String = MSG_PASSPORT_ENTRY
    Private MSG_PASSPORT_ENTRY3 As String = MSG_PASSPORT_ENTRY
    Private MSG_PASSPORT_ENTRY4 As String = MSG_PASSPORT_ENTRY
    Private MSG_PASSPORT_ENTRY5 As String = MSG_PASSPORT_ENTRY
    Private MSG_PASSPORT_ENTRY6 As String = MSG_PASSPORT_ENTRY
    Private STATUS_NOTENTERED As String = ERROR_HIGHLIGHT_START & "NOT ENTERED</span>"
    Private STATUS_OTHER As String = ERROR_HIGHLIGHT_START & ""

End Class

Public Class DalvezoBlockSeries
    ''' <summary>
    ''' Package-qualified Oracle procedure name, in package.procedure form.
    ''' </summary>
    Private DalvezoBlockSeriesGetSP As String = "PCREDITCARDDETAILS.PRO_RLGCRD_BLOCKEDSERIES_GET"
    Private DalvezoBlockSeriesMAINT As String = "PCREDITCARDDETAILS.PRO_RLGCRD_BLOCKEDSERIS_MAINT"
End Class
Public Class LDDeliveryDeviceBrok
    '------ Collection Start
    Private TableName As String
    Private ColumnList As String
    Private RdTypeColumn As String
    Private RdSubTypeColumn As String
    Private EntryScreen As String
    Private MainScreen As String
    Private ModuleName As String
    Private TypeScreen As String
    Private SubTypeScreen As String
    Public Sub New()
        'LD Delivery Device Broking Tansaction Register Table -----
        TableName = "LD_DELIVERYDEVICEBROK_TRANSREG"
        ' Columns carry the table alias a, so any query using this list must alias its table as a;
        ' the multi-line literal keeps its line breaks and indentation, which SQL reads as
        ' whitespace.
        ColumnList = "a.ID,a.DEV_RAISEDDATE DEVICERAISEDDATE,a.DEV_SERIESTYPE SERIESTYPE,a.DEV_DEALERCODE DEALERCODE,
                                            a.DEV_DEALERNAME DEALERNAME,a.DEV_DEVICEQTY DEVICEQTY,a.DEV_ENTRY_USER ENTRYUSER,TO_CHAR(a.DEV_ENTRY_DATE,'DD-MON-YYYY') ENTRYDATE,
                                            a.DEV_ENTRY_TIME ENTRYTIME,a.DEV_ID "
        RdTypeColumn = "RDTYPE"
        RdSubTypeColumn = "RDSUBTYPE"
        EntryScreen = "CCMTRANSENTRY"
        MainScreen = "CCMTRANSENTRYMAIN"
        ModuleName = "CCM"
        TypeScreen = "CCMTRANSENTRYRDTYPE"
        SubTypeScreen = "CCMTRANSENTRYRDSubTYPE"
        '------- LD Delivery Device Brokiing Tansaction Register Table ----
    End Sub
    '----------------- Collection End -------------------
End Class

Public Class LDNormalDeviceBrok
    '------ Collection Start
    Private TableName As String
    Private ColumnList As String

    Private IdColumn As String
    Private CreatedDateColumn As String
    Private CreatedByColumn As String
    Private ModifiedDateColumn As String
    Private ModifiedByColumn As String
    Private UserNameColumn As String
    Private EntryScreen As String
    Private MainScreen As String
    Private ModuleName As String
    Private SubTypeScreen As String
    Private ExtraValue As String

    Public Sub New()

        TableName = "LD_NORMALDEVICEBROK_TRANSREG"

        ' TO_CHAR with 'DD-MON-YYYY' returns the entry date as text, so callers get a string
        ' rather than a date for ENTRYDATE.
        ColumnList = "a.ID,a.DEV_RAISEDDATE DEVICERAISEDDATE,a.DEV_SERIESTYPE SERIESTYPE,a.DEV_DEALERCODE DEALERCODE,a.DEV_DEALERNAME DEALERNAME,a.DEV_DEVICEQTY DEVICEQTY,
                                            a.DEV_ENTRY_USER ENTRYUSER,TO_CHAR(a.DEV_ENTRY_DATE,'DD-MON-YYYY') ENTRYDATE,
                                            a.DEV_ENTRY_TIME ENTRYTIME,a.DEV_ID "

        IdColumn = "ID"
        CreatedDateColumn = "CREATEDDATE"
        CreatedByColumn = "CREATEDBY"
        ModifiedDateColumn = "MODIFDATE"
        ModifiedByColumn = "MODIFBY"
        UserNameColumn = "USERNAME"
        EntryScreen = ""
        MainScreen = ""
        ModuleName = ""
        SubTypeScreen = ""
        ExtraValue = ""

    End Sub

End Class
