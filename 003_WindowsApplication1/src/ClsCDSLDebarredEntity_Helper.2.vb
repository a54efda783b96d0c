' Builds the Oracle queries and drives the lookup dialogs for the debarred-entity master form, and
' sends the edited record to a stored procedure. Every table is reached over the database link
' that GetLink returns. That link name also decides whether the DP id comes from cdpid or ndpid,
' and whether a code column and code parameter are used. Browse and find open a shared dialog,
' split its delimited return string and call the form's FindIndex with a filter built from it.
' Save turns the form's controls into name¥flag¥flag¥value entries, runs the procedure through
' LD_ExecProcedure and shows the text after the two-character status prefix.
Option Compare Text

Imports System.Text
Imports Oracle.ManagedDataAccess.Client
Imports WindowsApplication1.FrmCommonBrowse
Imports WindowsApplication1.frmCommonSearch
Imports DevExpress.Data.Filtering
Imports WindowsApplication1.ModDataCall
Imports WindowsApplication1.generalmodule
Public Class ClsCDSLDebarredEntity_Helper
#Region "Declaration Section"
    ''' <summary>
    ''' The owning form, set once by the constructor. Every helper reads its controls, its mCucat
    ''' and moDebarredCode fields, and its fill and find methods through this field.
    ''' </summary>
    Dim moFrm As FrmCDSLDebarredEntityMaster
#End Region

#Region "Constructor"
    Public Sub New(pFrmDebarredMast As FrmCDSLDebarredEntityMaster)
        moFrm = pFrmDebarredMast
    End Sub
#End Region

#Region "Private Function"
    ''' <summary>
    ''' Returns the link name that each query places after "@". Callers compare it with
    ''' "cmnsdllink", and Option Compare Text makes that comparison case-insensitive.
    ''' </summary>
    Private Function GetLink() As String
        Dim lcCurrentDB As String
        lcCurrentDB = moFrm.GetProperValue("", "cmcdsllink", "cmnsdllink")
        Return lcCurrentDB
    End Function
#End Region

#Region "Helper Section"
    Friend Sub FillDnFillDisplay_Helper()
        Dim lcQuery As String
        lcQuery = ""
        ' Upper and trim followed by group by yields one entry per distinct name. For example, "
        ' Acme " and "ACME" both collapse to "ACME".
        lcQuery = " select upper(trim(tbldebarredentity.caccountname)) as ""EntityName"" from tbldebarredentity@" & GetLink() & " group by upper(trim(tbldebarredentity.caccountname))"
        Dim lcDnFillFildsList() As String
        ReDim lcDnFillFildsList(0)
        ' This field name must match the "EntityName" alias in the query above.
        lcDnFillFildsList(0) = "EntityName"
        moFrm.FillDNFillDisplay(lcQuery, lcDnFillFildsList, moFrm.chkCboEditFirmNo)
    End Sub

    ''' <summary>
    ''' The default lnQuerySeq of 3 selects the short column set: DP id, name, dates and firm. Any
    ''' other value adds PAN, the address lines, city, pincode and phones. In that longer set, ncode
    ''' is added only for the cmnsdllink link.
    ''' </summary>
    Friend Function GetDisplayQuery_Helper(Optional lnQuerySeq As Integer = 3) As String
        Dim lcQuery As New StringBuilder
        If lnQuerySeq = 3 Then

            If GetLink() = "cmnsdllink" Then
                lcQuery.Append(" select tblcompany.cdpid      as ""Dp Id"",")
            Else
                lcQuery.Append(" select tblcompany.ndpid      as ""Dp Id"",")
            End If

            lcQuery.Append(" tbldebarredentity.caccountname as ""EntityName"",")

            lcQuery.Append(" tbldebarredentity.dstartdate as ""StartDate"",")

            lcQuery.Append(" tbldebarredentity.denddate as ""EndDate"", ")

            lcQuery.Append(" tbldebarredentity.nfirmnumber as ""FirmNumber"" ")
            lcQuery.Append(" from tbldebarredentity@" & GetLink() & "")
            ' Because this is an inner join, an entity whose firm number has no tblcompany row
            ' does not appear in the result.
            lcQuery.Append(" inner join tblcompany@" & GetLink() & " on tblcompany.nfirmnumber = " &
                                     "                                     tbldebarredentity.nfirmnumber ")

        Else
            lcQuery = New StringBuilder()
            If GetLink() = "cmnsdllink" Then
                lcQuery.Append(" select tblcompany.cdpid      as ""Dp Id"",")
                ' The code column exists only on this link. This matches OnSave_Helper, which
                ' sends incode only for the same link.
                lcQuery.Append(" tbldebarredentity.ncode as ""Code"",")
            Else
                lcQuery.Append(" select tblcompany.ndpid      as ""Dp Id"",")
            End If


            lcQuery.Append(" tbldebarredentity.caccountname as ""EntityName"" ,")

            lcQuery.Append(" tbldebarredentity.cpannumber as ""PanNumber"",")

            lcQuery.Append(" tbldebarredentity.caddress1 as ""Address1"",")

            lcQuery.Append(" tbldebarredentity.caddress2 as ""Address2"",")

            lcQuery.Append(" tbldebarredentity.caddress3 as ""Address3"",")

            lcQuery.Append(" tbldebarredentity.ccity as ""City"",")

            lcQuery.Append(" tbldebarredentity.npincode as ""Pincode"",")

            lcQuery.Append(" tbldebarredentity.ctelephone1 as ""TelephoneNo1"",")

            lcQuery.Append(" tbldebarredentity.ctelephone2 as ""TelephoneNo2"",")

            lcQuery.Append(" tbldebarredentity.dstartdate as ""StartDate"",")

            lcQuery.Append(" tbldebarredentity.denddate as ""EndDate"",")


            lcQuery.Append(" tbldebarredentity.nfirmnumber as ""FirmNumber"" ")

            lcQuery.Append(" from tbldebarredentity@" & GetLink() & " ")
            lcQuery.Append(" inner join tblcompany@" & GetLink() & " on tblcompany.nfirmnumber =  " &
                                     "tbldebarredentity.nfirmnumber ")
        End If

        Return lcQuery.ToString
    End Function


    ''' <summary>
    ''' The browse query joins through the where clause. The dialog's comma-joined return is split,
    ''' and element 1 is taken as the entity name because EntityName is the second column. For
    ''' example, "X1,ACME,2,..." yields "ACME".
    ''' </summary>
    Friend Sub OnBrowse_Helper()
        Dim lcQuery As String
        Dim lcID As String
        Dim lcLinkName As String
        Dim lcLinkFlg As Boolean
        Dim lnMode As Integer

        lnMode = 1
        lcQuery = ""
        lcLinkName = GetLink()
        Dim lcSplitvalue() As String
        If GetLink() = "cmnsdllink" Then
            lcQuery = lcQuery & " select tblcompany.cdpid      as ""Dp Id"","
        Else
            lcQuery = lcQuery & " select tblcompany.ndpid      as ""Dp Id"","
        End If
        lcQuery = lcQuery & _
                         " tbldebarredentity.caccountname as ""EntityName""," & _
                         " tbldebarredentity.nfirmnumber as ""Firm""," & _
                         " tbldebarredentity.cpannumber as ""Pan Number""," & _
                         " tbldebarredentity.caddress1 as ""Address1""," & _
                         " tbldebarredentity.caddress2 as ""Address2""," & _
                         " tbldebarredentity.caddress3 as ""Address3""," & _
                         " tbldebarredentity.ccity as ""City""," & _
                         " tbldebarredentity.npincode as ""Pincode""," & _
                         " tbldebarredentity.ctelephone1 as ""Telephone1""," & _
                         " tbldebarredentity.ctelephone2 as ""Telephone2""," & _
                         " tbldebarredentity.dstartdate as ""Start Date""," & _
                         " tbldebarredentity.denddate as ""End Date""" & _
                         " from tbldebarredentity@" & GetLink() & ", " & _
                         "tblcompany@" & GetLink() & "" & _
                         " where tbldebarredentity.nfirmnumber=tblcompany.nfirmnumber "
        Dim lcFindStr As String
        Dim lcFormCap As String
        Dim lcFindOnFieldList As String

        lcFindOnFieldList = ""
        Dim mSearchfrm As FrmCommonBrowse = New FrmCommonBrowse
        With mSearchfrm
            .pcBrowFormCap = "Browse : CDSL Debarred Entity Details"
            .pcBrowQuery = lcQuery
            .mbmultivalue = True 'TO DISPLAY MULTIPLE RECORDS 
            .ShowDialog(moFrm)
        End With
        ' Split on an empty string gives one empty element, so the non-empty check below is what
        ' keeps index 1 from being read after a cancel.
        lcSplitvalue = Split(mSearchfrm.pcBrowRetString, ",")

        If mSearchfrm.pcBrowRetString <> "" Then
            ' Doubling single quotes keeps the filter literal intact. For example, O'Hara becomes
            ' 'O''Hara'.
            lcFindOnFieldList = String.Format("EntityName='{0}'", lcSplitvalue(1).Replace("'", "''"))
            moFrm.FindIndex(lcFindOnFieldList, (Nothing), True, True)
            lcSplitvalue = Nothing
        End If
        ' The return string has already been read, so the dialog can be disposed here.
        mSearchfrm.Dispose()
    End Sub

    ''' <summary>
    ''' The search dialog returns "¥"-separated values, and the first one is used as the entity
    ''' name.
    ''' </summary>
    Friend Sub OnFind_Helper()
        Dim lcQuery As String
        Dim mSearchfrm As frmCommonSearch
        Dim lcSplitvalue() As String
        Dim lcFindOnFieldList As String
        lcQuery = ""

        lcQuery = " select tbldebarredentity.caccountname as ""EntityName""," &
                         " tbldebarredentity.cpannumber  as ""PanNumber""" &
                         " from tbldebarredentity@" & GetLink() & ""

        mSearchfrm = New frmCommonSearch

        With mSearchfrm
            .pcSearchFormCap = " Find : CDSL Debarred Entity Details"
            ' Each entry is a display alias, "§" and the qualified column, and entries are
            ' separated by "¥".
            .SearchFiledsList = "EntityName§tbldebarredentity.caccountname¥PanNumber§tbldebarredentity.cpannumber"
            .SearchSQL = lcQuery
            .ShowDialog(moFrm)
        End With
        lcSplitvalue = Split(mSearchfrm.pcSearchRetString, "¥")
        If mSearchfrm.pcSearchRetString <> "" AndAlso lcSplitvalue.Count > 0 Then
            lcFindOnFieldList = String.Format("EntityName='{0}'", lcSplitvalue(0).Replace("'", "''"))
            moFrm.FindIndex(lcFindOnFieldList, (Nothing), True, False)
        End If
        mSearchfrm.Dispose()
    End Sub

    ''' <summary>
    ''' The form's mCucat is sent as the action flag and the firm number is fixed at 2. The incode
    ''' entry is added only for the cmnsdllink link, and its value is empty when mCucat is "I".
    ''' </summary>
    Friend Sub OnSave_Helper()
        Dim lcSPVariableList As New ArrayList
        With lcSPVariableList
            .Add("oresult¥O¥C¥")
            .Add("imuact¥I¥C¥" & moFrm.mCucat)
            .Add("infirmnumber¥I¥C¥" & 2)
            If GetLink() = "cmnsdllink" Then
                If moFrm.mCucat = "I" Then
                    .Add("incode¥I¥C¥")
                Else
                    .Add("incode¥I¥C¥" & moFrm.moDebarredCode)
                End If

            End If
            .Add("icaccountname¥I¥C¥" & moFrm.cTxtEntityName.Text.ToString.Trim)
            .Add("icaddress1¥I¥C¥" & moFrm.cTxtAddress1.Text.ToString.Trim)
            .Add("icaddress2¥I¥C¥" & moFrm.cTxtAddress2.Text.ToString.Trim)
            .Add("icaddress3¥I¥C¥" & moFrm.cTxtAddress3.Text.ToString.Trim)
            .Add("iccity¥I¥C¥" & moFrm.cTxtCity.Text.ToString.Trim)
            .Add("inpincode¥I¥C¥" & moFrm.cTxtPinCode.Text.ToString.Trim)
            .Add("icpannumber¥I¥C¥" & moFrm.cTxtPanNo.Text.ToString.Trim)
            .Add("ictelephone1¥I¥C¥" & moFrm.cTxtTelephoneNO1.Text.ToString.Trim)
            .Add("ictelephone2¥I¥C¥" & moFrm.cTxtTelephoneNo2.Text.ToString.Trim)
            ' The MMM part is the month abbreviation in the current culture.
            .Add("idstartdate¥I¥C¥" & moFrm.DtStartDate.DateTime.ToString("dd-MMM-yyyy"))
            .Add("idenddate¥I¥C¥" & moFrm.DtEndDate.DateTime.ToString("dd-MMM-yyyy"))

        End With

        Dim lcStrResult As String
        lcStrResult = ""
        ' The procedure name comes from the same GetProperValue choice as the link. The
        ' credentials and connection string come from module-level globals.
        lcStrResult = LD_ExecProcedure(GetProcedureName(), lcSPVariableList, gcUserId, gcUserPass, gcDataString(0), 1)
        ' mCucat is set to "R" before the result is checked, so it is "R" after every save
        ' attempt, whatever the outcome.
        moFrm.mCucat = "R"
        ' The result needs at least two characters for Substring to succeed. The first two are a
        ' status code and the rest is the message, which is shown on both branches.
        If lcStrResult.Substring(0, 2) <> "99" Then
            ZensatroShowMessage(lcStrResult.Substring(2), , MessageBoxButtons.OK, MessageBoxIcon.Information, moFrm)
            Exit Sub
        Else
            ZensatroShowMessage(lcStrResult.Substring(2), , MessageBoxButtons.OK, MessageBoxIcon.Information, moFrm)
            Exit Sub
        End If
    End Sub
#End Region

    ''' <summary>
    ''' This uses the same three-argument GetProperValue call as GetLink, so the procedure name and
    ''' the link name are chosen together.
    ''' </summary>
    Private Function GetProcedureName() As String
        Return moFrm.GetProperValue("", "ZENSATRO.SP_CDSLDebbaredMaster", "ZENSATRO.SP_NSDLDebbaredMaster")
    End Function

End Class
