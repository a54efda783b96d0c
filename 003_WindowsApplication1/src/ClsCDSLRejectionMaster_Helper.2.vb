' Builds the queries and lookup dialogs for the rejection-reason master form, and saves through a
' stored procedure. When GetLink returns "cmcdsllink", the queries use tblrejectionmast with
' nrejectioncode and crejectiondesc. Otherwise they use tblrejreason with crejectioncode and
' crejectionreason, aliased to the same RejectionCode and Description names so the form sees one
' shape. Save sends the form's fields to the procedure that GetProcedureName picks.
Option Compare Text

Imports System.Text

Imports WindowsApplication1.FrmCommonBrowse
Imports WindowsApplication1.frmCommonSearch
Imports WindowsApplication1.ModDataCall
Imports WindowsApplication1.generalmodule

Public Class ClsCDSLRejectionMaster_Helper
#Region "Declaration Section"
    ''' <summary>
    ''' The owning form, set once by the constructor and used by every member.
    ''' </summary>
    Dim moform As frmCDSLRejectionMaster
#End Region

#Region "Constructor"
    Public Sub New(pFrmRejectionMast As frmCDSLRejectionMaster)
        moform = pFrmRejectionMast
    End Sub
#End Region

#Region "Helper Section"
    Public Sub FillDnFillDisplay_Helper()
        Dim lcQuery As New StringBuilder
        ' This helper tests for "cmcdsllink", not "cmnsdllink", to pick its table. The link is
        ' hard-coded in this branch, which matches GetLink's value there.
        If GetLink() = "cmcdsllink" Then
            lcQuery.Append(" Select tblrejectionmast.nrejectioncode as ""RejectionCode""")
            lcQuery.Append(" from tblrejectionmast@cmcdsllink ")
            lcQuery.Append(" group by tblrejectionmast.nrejectioncode ")
        Else
            lcQuery.Append(" select tblrejreason.crejectioncode as ""RejectionCode""")
            lcQuery.Append(" from tblrejreason@" & GetLink() & " ")
        End If
        Dim lcDnFillFildsList() As String
        ReDim lcDnFillFildsList(0)
        lcDnFillFildsList(0) = "RejectionCode"
        ' Nothing is passed as the target control here.
        moform.FillDNFillDisplay(lcQuery.ToString, lcDnFillFildsList, (Nothing))
    End Sub

    Friend Function getDisplayQuery_Helper() As String
        Dim lcQuery As New StringBuilder

        If GetLink() = "cmcdsllink" Then
            lcQuery.Append(" select tblrejectionmast.nrejectioncode as ""RejectionCode"",")
            lcQuery.Append("  tblrejectionmast.crejectiondesc as ""Description""")
            lcQuery.Append(" from tblrejectionmast@" & GetLink() & " ")
        Else
            lcQuery.Append(" select tblrejreason.crejectioncode as ""RejectionCode"", ")
            lcQuery.Append(" tblrejreason.crejectionreason as ""Description""")
            lcQuery.Append(" from tblrejreason@" & GetLink() & " ")

        End If


        Return lcQuery.ToString
    End Function

    Private Function GetLink() As String
        Dim lcCurrentDB As String
        lcCurrentDB = moform.GetProperValue("", "cmcdsllink", "cmnsdllink")
        Return lcCurrentDB
    End Function

    Public Sub GetBrowse_Helper()
        Dim lcQuery As String
        lcQuery = ""
        Dim lcID As String
        Dim lcSplitvalue() As String
        Dim mSearchFrm As New FrmCommonBrowse

        If GetLink() = "cmcdsllink" Then
            lcQuery = lcQuery & " select tblrejectionmast.nrejectioncode as ""RejectionCode"","
            lcQuery = lcQuery & "  tblrejectionmast.crejectiondesc as ""Description"""
            lcQuery = lcQuery & " from tblrejectionmast@" & GetLink() & " "
        Else
            lcQuery = lcQuery & " select tblrejreason.crejectioncode as ""RejectionCode"", "
            lcQuery = lcQuery & " tblrejreason.crejectionreason as ""Description"""
            lcQuery = lcQuery & " from tblrejreason@" & GetLink() & " "

        End If
        With mSearchFrm
            .pcBrowFormCap = " Browse : Rejection Reason Master "
            .pcBrowQuery = lcQuery
            ' Two widths, one for each of the two selected columns.
            .pcColWidth = "150,500"
            .mbmultivalue = True 'TO DISPLAY MULTIPLE RECORDS 
            .ShowDialog(moform)
        End With
        lcSplitvalue = Split(mSearchFrm.pcBrowRetString, ",")
        If mSearchFrm.pcBrowRetString <> "" Then
            Dim qvr As String
            ' RejectionCode is the first column, so element 0 of the comma-split return holds it.
            qvr = String.Format("RejectionCode='{0}'", lcSplitvalue(0))

            moform.FindIndex(qvr, (Nothing), True, True)

        End If
    End Sub

    Public Sub GetFind_Helper()
        Dim mSearchfrm As New frmCommonSearch
        Dim lcQuery As String
        lcQuery = ""

            If GetLink() = "cmcdsllink" Then
                lcQuery = lcQuery & " select tblrejectionmast.nrejectioncode as ""RejectionCode"""
                lcQuery = lcQuery & " from tblrejectionmast@" & GetLink() & " "

            Else
                lcQuery = lcQuery & " select tblrejreason.crejectioncode as ""RejectionCode"" "
                lcQuery = lcQuery & " from tblrejreason@" & GetLink() & " "

            End If
        With mSearchfrm
            .pcSearchFormCap = "Find : Rejection Reason Master "
            .SearchFiledsList = "RejectionCode§tblrejectionmast.nrejectioncode"
            .SearchSQL = lcQuery
            .ShowDialog(moform)

        End With
        ' The return string is used whole, without splitting. For example, "R5" gives
        ' "RejectionCode = 'R5' ".
        If mSearchfrm.pcSearchRetString <> "" Then
            Dim qvr As String
            qvr = String.Format("RejectionCode = '{0}' ", mSearchfrm.pcSearchRetString)
            moform.FindIndex(qvr, (Nothing), True, True)
        End If
    End Sub

    Public Sub GetSave_Helper()

        Dim lcSPVariableList As New ArrayList
        With lcSPVariableList
            .Add("oresult¥O¥C¥")
            .Add("imuact¥I¥C¥" & moform.mCucat)
            ' The firm number is fixed at 2 and carries the "N" flag here, whereas the debarred
            ' helper uses "C".
            .Add("infirmnumber¥I¥N¥" & 2)
            .Add("icrejectioncode¥I¥C¥" & moform.cTxtRejectionCode.Text.Trim)

            .Add("icrejectionreason¥I¥C¥" & moform.MeReason.Text.Trim)

        End With

        Dim lcStrResult As String

        lcStrResult = ""
        lcStrResult = LD_ExecProcedure(GetProcedureName(), lcSPVariableList, gcUserId, gcUserPass, gcDataString(0), 1)
        ' The text after the two-character status is shown on both branches. Unlike the debarred
        ' helper, mCucat is left unchanged here.
        If lcStrResult.Substring(0, 2) <> "99" Then
            ZensatroShowMessage(lcStrResult.Substring(2), , MessageBoxButtons.OK, MessageBoxIcon.Information, moform)
            Exit Sub
        Else
            ZensatroShowMessage(lcStrResult.Substring(2), , MessageBoxButtons.OK, MessageBoxIcon.Information, moform)
            Exit Sub
        End If


    End Sub
    ''' <summary>
    ''' The procedure is chosen by the same GetProperValue call that chooses the link.
    ''' </summary>
    Private Function GetProcedureName() As String
        Return moform.GetProperValue("", "ZENSATRO.SP_CDSLRejectMaster", "ZENSATRO.SP_NSDLRejectMaster")
    End Function
#End Region
End Class
