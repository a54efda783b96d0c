' Backs a courier master form. It builds the courier display, search and code-list queries, runs
' the save procedure with the form's field values, and opens the common search and browse dialogs.
' Afterwards the form moves to the record the user picked. Queries join tblcourier to
' tblcourierdtl through the form's database link, and the procedure name comes from a three-way
' choice passed to GetProperValue. OnFind_helper and OnBrowse_helper both reuse
' GetDisplayQuery_Helper and GetOrderBy_Helper, and both pass the chosen code to FindIndex as a
' Code='...' filter.
Option Compare Text

Imports System.Windows.Forms
Imports DevExpress.XtraEditors
Class FrmCDSLCourierMaster_Helper
    ''' <summary>
    ''' This is the form whose controls, link name and navigation methods every member reads.
    ''' </summary>
    Dim moFrm As FrmCDSLCourierMaster

    Sub New()
        ' Without an argument, the helper creates its own new form instance instead of working on
        ' one that is already open.
        moFrm = New FrmCDSLCourierMaster()
    End Sub
    Sub New(ByVal clsObject As FrmCDSLCourierMaster)
        moFrm = clsObject
    End Sub

    ''' <summary>
    ''' The clause has no leading space. It relies on both display queries ending in a space, which
    ''' gives "...tblcourierdtl.ccouriercode order by tblcourier.ccouriercode".
    ''' </summary>
    Friend Function GetOrderBy_Helper() As String
        ''modified on 01/02/2010 in order to enable the search functionality on NODE TYPE CONTROL(to select  primary parnet in case of CDSL,NSDL)
        Return "order by tblcourier.ccouriercode"
    End Function

    ''' <summary>
    ''' lnQuerySeq 3, which find uses, returns a trimmed name plus pincode, fax, email and contact
    ''' person. Any other value, such as the 2 that browse passes, returns every address, phone and
    ''' contact column, with the name untrimmed. The inner join leaves out couriers that have no
    ''' tblcourierdtl row.
    ''' </summary>
    Friend Function GetDisplayQuery_Helper(Optional ByVal lnQuerySeq As Integer = 2) As String
        If lnQuerySeq = 3 Then
            Return "select tblcourier.ccouriercode          as ""Code"", " & _
                   "       trim(tblcourier.ccouriername)           as ""Name"", " & _
                   "       tblcourierdtl.CCOURIERZIP               as ""Pincode"", " & _
                   "       tblcourierdtl.CCOURIERFAX               as ""Fax"", " & _
                   "       tblcourierdtl.CCOURIEREMAIL             as ""Email"", " & _
                   "       tblcourierdtl.CCOURIERCONTACTPERSONNAME as ""ContactPerson"" " & _
                   "  from tblcourier@" & moFrm.GetDBLinkName & _
                   "  inner join tblcourierdtl@" & moFrm.GetDBLinkName & _
                   " on tblcourier.ccouriercode = tblcourierdtl.ccouriercode "

        Else
            Return "select tblcourier.ccouriercode                 as ""Code"", " & _
                   "       tblcourier.ccouriername                 as ""Name"", " & _
                   "       tblcourierdtl.CCOURIERADDRESS1          as ""Address1"", " & _
                   "       tblcourierdtl.CCOURIERADDRESS2          as ""Address2"", " & _
                   "       tblcourierdtl.CCOURIERADDRESS3          as ""Address3"", " & _
                   "       tblcourierdtl.CCOURIERCITY              as ""City"", " & _
                   "       tblcourierdtl.CCOURIERSTATE             as ""State"", " & _
                   "       tblcourierdtl.CCOURIERCOUNTRY           as ""Country"", " & _
                   "       tblcourierdtl.CCOURIERZIP               as ""Pincode"", " & _
                   "       tblcourierdtl.CCOURIERPHONE1            as ""TelNo1"", " & _
                   "       tblcourierdtl.CCOURIERPHONE2            as ""TelNo2"", " & _
                   "       tblcourierdtl.CCOURIERFAX               as ""Fax"", " & _
                   "       tblcourierdtl.CCOURIEREMAIL             as ""Email"", " & _
                   "       tblcourierdtl.CCOURIERCONTACTPERSONNAME as ""ContactPerson"", " & _
                   "       tblcourierdtl.CCOURIERCONTACTPERSONDESG as ""Designation"" " & _
                   "  from tblcourier@" & moFrm.GetDBLinkName & _
                   "  inner join tblcourierdtl@" & moFrm.GetDBLinkName & _
                   "  on tblcourier.ccouriercode = tblcourierdtl.ccouriercode "

        End If

    End Function

    Friend Function GetProcedureName() As String

        ' Gives GetProperValue one procedure name per slot, and returns whichever name it gives
        ' back.
        Return moFrm.GetProperValue("zensatro.sp_Ldcouriermast", "zensatro.sp_CDSLCourierMast", "zensatro.sp_nsdlcouriermast")

    End Function

    ''' <summary>
    ''' Succeeds only on a reply starting with "99", and then takes the trimmed text between the
    ''' first and second "~" as lcReturnMsg. Any other reply is kept in lcReturnMsg, shown in an
    ''' information box owned by the form, and makes the function return False.
    ''' </summary>
    Friend Function CallProcedure_Helper(ByRef lcReturnMsg As String) As Boolean

        Dim lcProcName As String
        Dim lcRetVal As Object
        Dim lcRetArr() As String
        Dim loPrc_Ops As New ArrayList

        lcProcName = GetProcedureName()
        ' Fills loPrc_Ops with the parameters in the fixed order set out in SetProperParameter.
        SetProperParameter(loPrc_Ops)

        lcRetVal = LD_ExecProcedure(lcProcName, loPrc_Ops, gcUserId, gcUserPass, gcDataString(0), 1)

        If lcRetVal.Substring(0, 2) = "99" Then
            lcRetArr = Split(lcRetVal, "~")
            lcReturnMsg = lcRetArr(1).Trim
        Else
            lcReturnMsg = lcRetVal
            ZensatroShowMessage(lcReturnMsg, Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information, moFrm)
            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' Lists each courier code once, without sorting, and has the form fill its display from the
    ''' single Code column.
    ''' </summary>
    Friend Sub FillDNFillDisplay_Helper()
        Dim lcQuery As String
        lcQuery = " select tblcourier.ccouriercode as ""Code"" " & _
                    " from tblcourier@" & moFrm.GetDBLinkName & _
                    "  group by tblcourier.ccouriercode "
        moFrm.FillDNFillDisplay(lcQuery, New String() {"Code"}, Nothing)
    End Sub

    'to be called from find overriding function
    Friend Sub OnFind_helper()
        Dim lcColWidth As String = String.Empty
        Dim lcCharLength As String = String.Empty
        Dim lcOrderClause As String = String.Empty
        Dim lcShowDetQuery As String = String.Empty

        lcShowDetQuery = GetDisplayQuery_Helper(3)
        ' Each searchable field is written as a caption, then §, then its table column, and fields
        ' are separated by "¥". The columns use the table names of the lnQuerySeq 3 query.
        lcCharLength = "LD-CourierCode§tblcourier.ccouriercode¥LD-CourierName§tblcourier.ccouriername¥LD-TelNo1§tblcourierdtl.CCOURIERPHONE1¥LD-TelNo2§tblcourierdtl.CCOURIERPHONE2¥LD-Fax§tblcourierdtl.CCOURIERFAX¥LD-Email§tblcourierdtl.CCOURIEREMAIL¥LD-Contact Person§tblcourierdtl.CCOURIERCONTACTPERSONNAME¥LD-Designation§tblcourierdtl.CCOURIERCONTACTPERSONDESG "

        lcColWidth = "100,100,200,50"

        lcOrderClause = GetOrderBy_Helper()

        ' The dialog caption is "Find : LD-" followed by the form's title.
        Dim lofrmCommonSearch As New frmCommonSearch With {.pcSearchFormCap = "Find : LD-" & moFrm.Text}

        With lofrmCommonSearch
            .Height = 348
            .SearchSQL = lcShowDetQuery
            .pcColWidth = lcColWidth
            .OrderBy = lcOrderClause
            .SearchFiledsList = lcCharLength
            .ShowDialog(moFrm)
        End With

        Dim lcSearchCondtionArray() As String
        ' If the dialog returns nothing, Split yields one empty element, Count stays at 1 and the
        ' form does not move. Otherwise the first "¥" part is used as the courier code.
        lcSearchCondtionArray = Split(lofrmCommonSearch.pcSearchRetString, "¥")

        If lcSearchCondtionArray.Count > 1 Then
            moFrm.FindIndex(String.Format("Code='{0}'", lcSearchCondtionArray(0)), Nothing, True, False)
        End If
    End Sub

    'to be called from browse overriding function
    Friend Sub OnBrowse_helper()
        Dim lcColWidth As String = String.Empty
        Dim browsField As String = String.Empty
        Dim lcShowDetQuery As String = String.Empty
        ' Browse uses the full column set, so it shows address, phone and designation data that
        ' find does not.
        lcShowDetQuery = GetDisplayQuery_Helper(2)

        lcColWidth = "100,100,300,100"
        browsField = "ccouriercode ,ccouriername,CCOURIERADDRESS1,CCOURIERADDRESS2,CCOURIERADDRESS3,CCOURIERCITY , CCOURIERSTATE,CCOURIERCOUNTRY,CCOURIERZIP,CCOURIERPHONE1,CCOURIERPHONE2,   CCOURIERFAX,CCOURIEREMAIL,CCOURIERCONTACTPERSONNAME,CCOURIERCONTACTPERSONDESG "

        Dim lofrmcommonbrowse As New FrmCommonBrowse()

        With lofrmcommonbrowse
            .pcBrowFormCap = "Browse : " & moFrm.Text 'set header caption of browse

            ' The order clause is appended directly, which works because the display query ends in
            ' a space.
            .pcBrowQuery = lcShowDetQuery & GetOrderBy_Helper()
            .pcColWidth = lcColWidth
            .pcBrowseInputString = browsField
            .mbmultivalue = True

            .ShowDialog(moFrm)

            ' A Nothing return string leaves the form on its current record.
            If IsNothing(.pcBrowRetString) Then
                Exit Sub ''cancel button is clicked
            End If

        End With

        ' The first comma-separated value of the returned row is taken as the courier code, and
        ' the form jumps to the row whose Code matches it.
        Dim lcReturnArr() As String = Split(lofrmcommonbrowse.pcBrowRetString, ",")
        If lcReturnArr.Count > 0 Then
            Dim lcFind As String = String.Format("Code='{0}'", lcReturnArr(0))
            moFrm.FindIndex(lcFind, Nothing, True, False) ''to move back to the record selected.
        End If

    End Sub 'ON BROWSE

    ''' <summary>
    ''' Appends to the caller's list, with the output oresult first and then each field as
    ''' name¥I¥C¥value. City, state, country, pincode, phones, fax, email and contact fields are
    ''' trimmed. Code, name and address lines are sent exactly as typed, and mCucat comes last.
    ''' </summary>
    Private Sub SetProperParameter(ByRef pOperationList As ArrayList)

        With pOperationList
            .Add("oresult¥O¥C¥")
            .Add("iccouriercode¥I¥C¥" & moFrm.ctxtCode.Text)
            .Add("iccouriername¥I¥C¥" & moFrm.ctxtName.Text)
            .Add("iccourieraddress1¥I¥C¥" & moFrm.ctxtAdd1.Text)
            .Add("iccourieraddress2¥I¥C¥" & moFrm.ctxtAdd2.Text)
            .Add("iccourieraddress3¥I¥C¥" & moFrm.ctxtAdd3.Text)
            .Add("iccouriercity¥I¥C¥" & moFrm.moLocCombo.TxtEditCity.Text.Trim)
            .Add("iccourierstate¥I¥C¥" & moFrm.moLocCombo.TxtEditState.Text.Trim)
            .Add("iccouriercountry¥I¥C¥" & moFrm.moLocCombo.TxtEditCountry.Text.Trim)
            .Add("iccourierzip¥I¥C¥" & moFrm.ntxtPincode.Text.Trim)
            .Add("iccourierphone1¥I¥C¥" & moFrm.ntxtPhone1.Text.Trim)
            .Add("iccourierphone2¥I¥C¥" & moFrm.ntxtPhone2.Text.Trim)
            .Add("iccourierfax¥I¥C¥" & moFrm.ntxtFax.Text.Trim)
            .Add("iccourieremail¥I¥C¥" & moFrm.ctxtEmailId.Text.Trim)
            .Add("iccouriercontactpersonname¥I¥C¥" & moFrm.ctxtContactPerson.Text.Trim)
            .Add("iccouriercontactpersondesg¥I¥C¥" & moFrm.ctxtContactPerDesg.Text.Trim)
            .Add("icuact¥I¥C¥" & moFrm.mCucat)
        End With

    End Sub

End Class
