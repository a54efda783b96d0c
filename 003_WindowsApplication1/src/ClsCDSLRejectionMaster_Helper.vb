' Builds the query column lists and search filters for a rejection-master form, and saves that
' form's entries. The helper holds one form reference, and every method calls back into it. The
' display, browse and find helpers each branch on whether GetCcsdValue is empty, then build a
' column list. The display helper sends its list to FillDNFillDisplay. The browse and find helpers
' show a modal dialog, turn a non-empty pick into a filter and pass it to FindIndex to move the
' form's position. GetSave_Helper packs the form's fields into a list for Proc_SaveXML and reports
' the returned message.
Option Compare Text

Public Class ClsCDSLRejectionMaster_Helper
    ''' <summary>
    ''' Set once by the constructor and read by every method, so a Nothing form makes each helper
    ''' fail on first use.
    ''' </summary>
    Private pFrmRejectionMast As frmCDSLRejectionMaster

    Public Sub New(ByVal pFrmRejectionMast As frmCDSLRejectionMaster)
        Me.pFrmRejectionMast = pFrmRejectionMast
    End Sub
    Public Sub FillDnFillDisplay_Helper()
        Dim lcSql As String = ""
        ' An empty value gives three columns with bracketed captions; anything else gives one
        ' joined column with the value appended.
        If GetCcsdValue() = "" Then
            lcSql = lcSql & "DpID [DP ID]"
            lcSql = lcSql & ",RejCode [Rejection Code]"
            lcSql = lcSql & ",RejReason [Rejection Reason]"
        Else
            lcSql = lcSql & "RejCode ||' : '||RejReason Rejection"
            lcSql = lcSql & "" & GetCcsdValue() & ""
        End If
        pFrmRejectionMast.FillDNFillDisplay(lcSql, New String() {"ROWAN"}, Nothing, Nothing)
    End Sub
    ''' <summary>
    ''' This is the same text FillDnFillDisplay_Helper builds, but returned instead of displayed, so
    ''' changes to one belong in both.
    ''' </summary>
    Friend Function FillDnFillDisplaySql() As String
        Dim lcSql As String = ""
        If GetCcsdValue() = "" Then
            lcSql = lcSql & "DpID [DP ID]"
            lcSql = lcSql & ",RejCode [Rejection Code]"
            lcSql = lcSql & ",RejReason [Rejection Reason]"
        Else
            lcSql = lcSql & "RejCode ||' : '||RejReason Rejection"
            lcSql = lcSql & ""
            lcSql = lcSql & "" & GetCcsdValue() & ""
        End If
        Return lcSql
    End Function
    Private Function GetCcsdValue() As String
        ' GetLoginServer makes this identical call, so both helpers return the same form value.
        Return CStr(pFrmRejectionMast.GetProperValue("", "", ""))
    End Function
    Public Sub GetBrowse_Helper()
        Dim FrmBrw As New FrmCommonBrowse
        Dim lcSql As String = ""
        If GetCcsdValue() = "" Then
            lcSql = lcSql & "DpID,RejCode RejectionCode,RejReason   RejectionReason"
            lcSql = lcSql & ""
            lcSql = lcSql & ""
        Else
            lcSql = lcSql & "RejCode"
            lcSql = lcSql & ""
            lcSql = lcSql & "" & GetCcsdValue() & ""
        End If
        With FrmBrw
            .pcBrowFormCap = "Rejection Master"
            .pcBrowQuery = lcSql
            .Width = CInt("800")
            .mbmultivalue = True
            .ShowDialog(pFrmRejectionMast)
        End With
        ' The split runs even on an empty result, but LatArray(0) is read only after the non-empty
        ' check below, as the RejCode to locate.
        Dim LatArray() As String = Split(FrmBrw.pcBrowRetString, "", -1, CompareMethod.Text)
        If FrmBrw.pcBrowRetString <> "" Then
            Dim lcSrch As String = String.Format("RejCode = '{0}'", LatArray(0))
            pFrmRejectionMast.FindIndex(lcSrch, Nothing, True, True)
        End If
    End Sub
    Public Sub GetFind_Helper()
        Dim FrmFind As New frmCommonSearch
        Dim lcSql As String = ""
        If GetCcsdValue() = "" Then
            lcSql = lcSql & "DpID || CmComma || RejCode || ' : ' ||  ||(Select RejReason from Rejmst Where Rejmst.rejCode=mtransf.rejCode) Rejection"
            lcSql = lcSql & ""
        Else
            lcSql = lcSql & "DpID || ' : ' ||  ||(Select RejReason from Rejmst Where Rejmst.rejCode=mtransf.rejCode)"
            lcSql = lcSql & "" & GetCcsdValue() & ""
        End If
        With FrmFind
            .pcSearchFormCap = "Transfer"
            .SearchFiledsList = ""
            .SearchSQL = lcSql
            .ShowDialog(pFrmRejectionMast)
        End With
        ' An empty return string means the dialog closed without a pick, so the form's position is
        ' left unchanged.
        If FrmFind.pcSearchRetString <> "" Then
            Dim lcSrch As String = String.Format("DpID || CmComma || RejCode || ' : ' ||  ||(Select RejReason from Rejmst Where Rejmst.rejCode=mtransf.rejCode) = '{0}'", FrmFind.pcSearchRetString)
            pFrmRejectionMast.FindIndex(lcSrch, Nothing, True, True)
        End If
    End Sub
    Public Sub GetSave_Helper()
        ' The list is positional: an empty first item, mCucat, the constant 2, then the trimmed
        ' code and reason texts.
        Dim lArrXMLElem As New ArrayList
        With lArrXMLElem
            .Add("")
            .Add("" & pFrmRejectionMast.mCucat)
            .Add("" & CStr(2))
            .Add("" & pFrmRejectionMast.cTxtRejectionCode.Text.Trim)
            .Add("" & pFrmRejectionMast.MeReason.Text.Trim)
        End With
        Dim lcErrmsg As String = ""
        lcErrmsg = CStr(Proc_SaveXML(GetLoginServer(), lArrXMLElem, gcUserId, gcCompanyId, LatTables(0), 1L))
        ' The reply starts with a two-character status, where "OK" means success and the rest is
        ' the message; a reply shorter than two characters makes Substring throw.
        If lcErrmsg.Substring(0, 2) <> "OK" Then
            ShowMessageBox(lcErrmsg.Substring(2), Nothing, MessageBoxButtons.OK, MessageBoxIcon.Asterisk, pFrmRejectionMast)
        Else
            ' Both branches show the same text, and only here is the dialog result kept, in lpMsg.
            Dim lpMsg As DialogResult = ShowMessageBox(lcErrmsg.Substring(2), Nothing, MessageBoxButtons.OK, MessageBoxIcon.Asterisk, pFrmRejectionMast)
        End If
    End Sub
    Private Function GetLoginServer() As String
        Return CStr(pFrmRejectionMast.GetProperValue("", "", ""))
    End Function
End Class
