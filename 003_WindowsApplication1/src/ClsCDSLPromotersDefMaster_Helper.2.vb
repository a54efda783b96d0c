' Builds the queries and lookup dialogs for the promoters master form. Every query reads
' tblpromoters over the link from GetLink, and most join it to tblclmast and tblcompany through
' the where clause. Browse and find split the dialog's return and call the form's FindIndex with a
' filter on the client BO id, plus the ISIN code for browse.
Option Compare Text
Imports WindowsApplication1.FrmCommonBrowse
Imports WindowsApplication1.frmCommonSearch
Imports WindowsApplication1.generalmodule
Public Class ClsCDSLPromotersDefMaster_Helper
#Region "Declaration Section"
    ''' <summary>
    ''' The owning form, set once by the constructor and used by every member.
    ''' </summary>
    Dim moForm As frmCDSLPromotersDefMasters
#End Region

#Region "Constructor"
    Public Sub New(pFrmPromotersMast As frmCDSLPromotersDefMasters)
        moForm = pFrmPromotersMast
    End Sub
#End Region

#Region "Helper Section"
    ''' <summary>
    ''' The three field names must match the aliases, and in the same order, as the query's columns.
    ''' </summary>
    Public Sub FillDnFillDisplay_Helper()
        Dim lcQuery As String
        Dim lcDnFillFildsList() As String
        lcQuery = ""
        lcQuery = lcQuery & " select tblpromoters.nfirmnumber as ""FirmNumber"","
        lcQuery = lcQuery & " tblpromoters.cclientboid as ""ClientBoId"","
        lcQuery = lcQuery & " tblpromoters.cisincode as ""ISINCode"""
        lcQuery = lcQuery & " from tblpromoters@" & GetLink() & ""


        ' ReDim to 2 makes room for three elements, indexes 0 through 2.
        ReDim lcDnFillFildsList(2)
        lcDnFillFildsList(0) = "FirmNumber"
        lcDnFillFildsList(1) = "ClientBoId"
        lcDnFillFildsList(2) = "ISINCode"
        moForm.FillDNFillDisplay(lcQuery, lcDnFillFildsList, moForm.chkCboEditFirmNo)

    End Sub

    ''' <summary>
    ''' This is a three-way join: a promoter row appears only when a tblclmast row matches on both
    ''' firm number and BO id and a tblcompany row matches on firm number.
    ''' </summary>
    Public Function GetDisplayrecord() As String
        Dim lcQuery As String
        lcQuery = ""
        If GetLink() = "cmnsdllink" Then
            lcQuery = lcQuery & " select tblcompany.cdpid     as ""Dp ID"","
        Else
            lcQuery = lcQuery & " select tblcompany.ndpid     as ""Dp ID"","
        End If
        lcQuery = lcQuery & " tblpromoters.nfirmnumber as ""FirmNumber"","
        lcQuery = lcQuery & " tblpromoters.cclientboid as ""ClientBoId"","
        lcQuery = lcQuery & " tblclmast.cclientname as ""ClientName"","
        lcQuery = lcQuery & " tblpromoters.cisincode as ""ISINCode"""
        lcQuery = lcQuery & " from tblpromoters@" & GetLink() & ",tblclmast@" & GetLink() & ",tblcompany@" & GetLink() & ""
        lcQuery = lcQuery & " where tblpromoters.nfirmnumber = tblclmast.nfirmnumber"
        lcQuery = lcQuery & " and tblpromoters.cclientboid=tblclmast.cclientboid"
        lcQuery = lcQuery & " and tblpromoters.nfirmnumber=tblcompany.nfirmnumber"
        Return lcQuery
    End Function

    Public Sub GetBrowse_Helper()
        Dim lcQuery As String = ""
        Dim lcID As String
        Dim lcSplitvalue() As String
        Dim mSearchFrm As New FrmCommonBrowse
        ' ClientBoId and ISINCode are selected first because elements 0 and 1 of the comma-split
        ' return are used as the BO id and the ISIN code.
        lcQuery = lcQuery & " select  tblpromoters.cclientboid as ""ClientBoId"","
        lcQuery = lcQuery & " tblpromoters.cisincode as ""ISINCode"","
        If GetLink() = "cmnsdllink" Then
            lcQuery = lcQuery & " tblcompany.cdpid     as ""Dp ID"","
        Else
            lcQuery = lcQuery & " tblcompany.ndpid     as ""Dp ID"","
        End If
        lcQuery = lcQuery & " tblclmast.cclientname as ""ClientName"""
        lcQuery = lcQuery & " from tblpromoters@" & GetLink() & ",tblclmast@" & GetLink() & ",tblcompany@" & GetLink() & ""
        lcQuery = lcQuery & " where tblpromoters.nfirmnumber = tblclmast.nfirmnumber"
        lcQuery = lcQuery & " and tblpromoters.cclientboid=tblclmast.cclientboid"
        lcQuery = lcQuery & " and tblpromoters.nfirmnumber=tblcompany.nfirmnumber"
        With mSearchFrm
            .pcBrowFormCap = " Browse : Promoters Masters."
            .pcBrowQuery = lcQuery
            .mbmultivalue = True
            .ShowDialog(moForm)
        End With
        lcSplitvalue = Split(mSearchFrm.pcBrowRetString, ",")
        If mSearchFrm.pcBrowRetString <> "" Then
            Dim qvr As String
            ' For example, a return of "A1,B2,..." becomes "ClientBoId='A1' AND ISINCode='B2'".
            ' Together the two values pick one promoter row.
            qvr = String.Format("ClientBoId='{0}' AND ISINCode='{1}'", lcSplitvalue(0), lcSplitvalue(1))
            moForm.FindIndex(qvr, (Nothing), True, True)


        End If
    End Sub
    Private Function GetLink() As String
        Dim lcCurrentDB As String
        lcCurrentDB = moForm.GetProperValue("", "cmcdsllink", "cmnsdllink")
        Return lcCurrentDB
    End Function

    ''' <summary>
    ''' Search runs on ClientBoId only, and element 0 of the "¥"-split return is used. The filter
    ''' therefore matches every ISIN row held under that BO id.
    ''' </summary>
    Public Sub GetFind_helper()
        Dim lcQuery As String = ""
        Dim lcID As String
        Dim lcSplitvalue() As String
        Dim mSearchfrm As New frmCommonSearch

        lcQuery = lcQuery & " select  tblpromoters.cclientboid as ""ClientBoId"","
        If GetLink() = "cmnsdllink" Then
            lcQuery = lcQuery & " tblcompany.cdpid     as ""Dp ID"","
        Else
            lcQuery = lcQuery & " tblcompany.ndpid     as ""Dp ID"","
        End If

        lcQuery = lcQuery & " tblpromoters.cisincode as ""ISINCode"""
        lcQuery = lcQuery & " from tblpromoters@" & GetLink() & ",tblclmast@" & GetLink() & ",tblcompany@" & GetLink() & ""
        lcQuery = lcQuery & " where tblpromoters.nfirmnumber = tblclmast.nfirmnumber"
        lcQuery = lcQuery & " and tblpromoters.cclientboid=tblclmast.cclientboid"
        lcQuery = lcQuery & " and tblpromoters.nfirmnumber=tblcompany.nfirmnumber"
        With mSearchfrm
            .pcSearchFormCap = " Find : Promoters Masters "
            .SearchSQL = lcQuery
            .SearchFiledsList = "ClientBoId§tblpromoters.cclientboid"
            .ShowDialog(moForm)
        End With
        lcSplitvalue = Split(mSearchfrm.pcSearchRetString, "¥")
        If mSearchfrm.pcSearchRetString <> "" Then

            Dim qvr As String
            qvr = String.Format("ClientBoId='{0}'", lcSplitvalue(0))
            moForm.FindIndex(qvr, (Nothing), True, True)
        End If
    End Sub
#End Region

End Class
