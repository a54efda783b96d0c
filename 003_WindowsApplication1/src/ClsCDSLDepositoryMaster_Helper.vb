' Supplies queries, browse and find dialogs, and the save call for the depository master form.
' Every query reads dpcdsl.tblnsdldpmaster over the link from getLink, and only the link varies.
' Browse and find split the dialog's return and call FindIndex with a DPID filter on the first
' value. OnSave sends the form's fields to a fixed procedure name and turns its status prefix into
' a Boolean.
Option Compare Text
Imports WindowsApplication1.generalmodule
Imports WindowsApplication1.ModDataCall
Imports Oracle.ManagedDataAccess.Client

Public Class ClsCDSLDepositoryMaster_Helper
#Region "Declation Section"

    ''' <summary>
    ''' The owning form, set once by the constructor and used by every member for controls, mCucat
    ''' and lookups.
    ''' </summary>
    Dim moDepMaster As FrmCDSLDepositoryMaster

#End Region

#Region "Constructor"

    Public Sub New(FrmDepository As FrmCDSLDepositoryMaster)
        moDepMaster = FrmDepository
    End Sub

#End Region

#Region "Helper Section"

    ''' <summary>
    ''' Returns the link name typed as Object. Concatenating it with &amp; converts it to text
    ''' inside each query.
    ''' </summary>
    Public Function getLink() As Object
        Dim lccurrentdb As Object
        lccurrentdb = moDepMaster.GetProperValue("", "cmcdsllink", "cmnsdllink")
        Return lccurrentdb
    End Function

    Friend Sub FillDnFillDisplay_Helper()
        Dim lcDnFillFildsList() As String
        Dim lcQuery As String
        Dim dt As New DataTable
        ' Group by makes the list hold each DP id once.
        lcQuery = " select tblnsdldpmaster.cdpid  as ""DPId"" from dpcdsl.tblnsdldpmaster@" & getLink() & "" & " group by tblnsdldpmaster.cdpid"
        ReDim lcDnFillFildsList(0)
        lcDnFillFildsList(0) = "DPId"
        ' Only the query and field list are passed here, with no target control.
        moDepMaster.FillDNFillDisplay(lcQuery, lcDnFillFildsList)

    End Sub

    ''' <summary>
    ''' An LnStr of 3 selects id, name, zip, phone and fax, and any other value adds the four
    ''' address lines. The result is a String returned as Object.
    ''' </summary>
    Friend Function GetDisplayRecord_Helper(Optional LnStr As Integer = 3) As Object

        Dim lcquery As String
        If (LnStr = 3) Then
            lcquery = " select tblnsdldpmaster.cdpid as ""DPID"", tblnsdldpmaster.cdpname as ""Dp Name"", tblnsdldpmaster.cdpzipcode as ""Zip Code"", tblnsdldpmaster.cdpphone as ""Phone"", tblnsdldpmaster.cdpfax as ""Fax"" from dpcdsl.tblnsdldpmaster@" & getLink() & " "

        Else

            lcquery = " select tblnsdldpmaster.cdpid as ""DPID"", tblnsdldpmaster.cdpname as ""Dp Name"", tblnsdldpmaster.cdpaddress1 as ""Address1"", tblnsdldpmaster.cdpaddress2 as ""Address2"", tblnsdldpmaster.cdpaddress3 as ""Address3"", tblnsdldpmaster.cdpaddress4 as ""Address4"", tblnsdldpmaster.cdpzipcode as ""Zip Code"", tblnsdldpmaster.cdpphone as ""Phone"", tblnsdldpmaster.cdpfax as ""Fax"" from dpcdsl.tblnsdldpmaster@" & getLink() & " "
        End If

        Return lcquery
    End Function

    Friend Sub OnBrowse()
        Dim lcQuery As String
        Dim lcLinkName As String
        lcQuery = ""
        ' This query goes over the link returned by getLink.
        lcQuery = " select tblnsdldpmaster.cdpid       as ""DPID""," & _
            " tblnsdldpmaster.cdpname     as ""Dp Name""," & _
            " tblnsdldpmaster.cdpaddress1 as ""Address1""," & _
            " tblnsdldpmaster.cdpaddress2 as ""Address2""," & _
            " tblnsdldpmaster.cdpaddress3 as ""Address3""," & _
            " tblnsdldpmaster.cdpaddress4 as ""Address4""," & _
            " tblnsdldpmaster.cdpzipcode  as ""Zip Code""," & _
            " tblnsdldpmaster.cdpphone    as ""Phone""," & _
            " tblnsdldpmaster.cdpfax      as ""Fax""" & _
            " " & _
            " from dpcdsl.tblnsdldpmaster@" & getLink() & " "

        Dim mSearchfrm As FrmCommonBrowse
        Dim lcSplitvalue() As String
        Dim lcFindOnFieldList As String
        mSearchfrm = New FrmCommonBrowse
        With mSearchfrm
            .pcBrowFormCap = " Browse : Depository Master"
            .pcBrowQuery = lcQuery
            .mbmultivalue = True 'TO DISPLAY MULTIPLE RECORDS 
            .ShowDialog(moDepMaster)
        End With
        ' DPID is the first selected column, so element 0 of the comma-split return is the DP id.
        lcSplitvalue = Split(mSearchfrm.pcBrowRetString, ",")
        mSearchfrm.Dispose()
        ' A cancelled dialog yields an array holding one empty string, which this check rejects.
        If lcSplitvalue.Count > 0 AndAlso lcSplitvalue(0) <> "" Then
            lcFindOnFieldList = String.Format("DPID='{0}'", lcSplitvalue(0))
            moDepMaster.FindIndex(lcFindOnFieldList, (Nothing), True, True)
        End If
    End Sub

    Friend Sub OnFind()
        Dim lcQuery As String

        lcQuery = ""
        ' Like the browse query, this one uses the link from getLink.
        lcQuery = " select tblnsdldpmaster.cdpid  as ""DPID""," &
                          " tblnsdldpmaster.cdpname     as ""DpName""" &
                          " " &
                          " from dpcdsl.tblnsdldpmaster@" & getLink() & " "


        Dim mSearchfrm As frmCommonSearch

        Dim lcSplitvalue() As String
        Dim lcFindOnFieldList As String
        mSearchfrm = New frmCommonSearch

        With mSearchfrm
            .pcSearchFormCap = " Find : Depository Master"
            .SearchSQL = lcQuery
            .SearchFiledsList = "DPID§tblnsdldpmaster.cdpid¥DpName§tblnsdldpmaster.cdpname"
            .ShowDialog(moDepMaster)

        End With

        ' The dialog is disposed once the return has been copied into the array.
        lcSplitvalue = Split(mSearchfrm.pcSearchRetString, "¥")
        mSearchfrm.Dispose()
        If lcSplitvalue.Count > 0 AndAlso lcSplitvalue(0) <> "" Then
            lcFindOnFieldList = String.Format("DPID='{0}'", lcSplitvalue(0))
            moDepMaster.FindIndex(lcFindOnFieldList, (Nothing), True, False)

        End If
        mSearchfrm = Nothing
    End Sub

    ''' <summary>
    ''' Returns True when the result starts with "OK" or "99", and False otherwise. The text after
    ''' the first two characters is shown in every case. For example, "99Saved" shows "Saved" and
    ''' returns True, while "E1Bad" shows "Bad" and returns False.
    ''' </summary>
    Friend Function OnSave() As Boolean

        Dim lcSPvariableList As New ArrayList
        With lcSPvariableList

            .Add("oresult¥O¥C¥")
            .Add("IUACT¥I¥C¥" & moDepMaster.mCucat)
            .Add("ICDPID¥I¥C¥" & moDepMaster.cTxtDPID.Text.ToString.Trim)
            .Add("ICDPNAME¥I¥C¥" & moDepMaster.cTxtDPName.Text.ToString.Trim)
            .Add("ICDPADDRESS1¥I¥C¥" & moDepMaster.cTxtAddress1.Text.ToString.Trim)
            .Add("ICDPADDRESS2¥I¥C¥" & moDepMaster.cTxtAddress2.Text.ToString.Trim)
            .Add("ICDPADDRESS3¥I¥C¥" & moDepMaster.cTxtAddress3.Text.ToString.Trim)
            .Add("ICDPADDRESS4¥I¥C¥" & moDepMaster.cTxtAddress4.Text.ToString.Trim)
            .Add("ICDPZIPCODE¥I¥C¥" & moDepMaster.cTxtPinCode.Text.ToString.Trim)
            .Add("ICDPPHONE¥I¥C¥" & moDepMaster.cTxtPhoneNo.Text.ToString.Trim)
            .Add("ICDPFAX¥I¥C¥" & moDepMaster.cTxtFax.Text.ToString.Trim)

        End With
        Dim lcStrResult As String
        lcStrResult = ""
        ' Unlike the other helpers, the procedure name here does not depend on the link.
        lcStrResult = LD_ExecProcedure("ZENSATRO.SP_NSDLDPMASTER", lcSPvariableList, gcUserId, gcUserPass, gcDataString(0), 1)

        If lcStrResult.Substring(0, 2) <> "OK" Then
            ZensatroShowMessage(lcStrResult.Substring(2), , MessageBoxButtons.OK, MessageBoxIcon.Information, moDepMaster)
            Return lcStrResult.StartsWith("99")
        Else
            ZensatroShowMessage(lcStrResult.Substring(2), , MessageBoxButtons.OK, MessageBoxIcon.Information, moDepMaster)
            Return True

        End If

    End Function
#End Region

End Class
