' The client master's other tabs (CDSL, NSDL, KRA, FATCA, special, stock holding, Dalvezo, NORBENO, JV): their
' fields, which the save and find of FrmClientMaster_New.Save.vb keep and show beside the client's main fields. The
' pieces that read and wrote them wait (their SQL is another program's or hidden): each tab's fields are kept as
' they stand, by their controls' names, through sp_saveclientmastertab and sp_clientmastertabs
' (db/122_client_master_tabs.sql).
Imports DevExpress.XtraEditors

Partial Public Class FrmClientMaster_New
    ''' <summary>The tabs whose fields are kept this way, of those the load shows (the hidden ones are other entities').</summary>
    Private Function KeptTabs() As IEnumerable(Of Control)
        Return New Control() {loUsrCDSLDetails, loUsrNSDLDetails, loUsrKRADetails, loUsrFATCADet, loUsrSpecDetails, loUsrStockHolding,
                loUsrDalveZoDet, loUsrNORBENODetails, loUsrJVDetails}.Where(Function(t) CType(t.Parent, DevExpress.XtraTab.XtraTabPage).PageVisible)
    End Function

    ''' <summary>The tab's named editors, at any depth.</summary>
    Private Shared Function TabFields(poTab As Control) As IEnumerable(Of BaseEdit)
        Dim laFields As New List(Of BaseEdit)
        For Each loControl As Control In poTab.Controls
            If TypeOf loControl Is BaseEdit AndAlso loControl.Name <> "" Then laFields.Add(CType(loControl, BaseEdit))
            laFields.AddRange(TabFields(loControl))
        Next
        Return laFields
    End Function

    ''' <summary>Keeps each tab's filled fields ("name=value" lines) for the saved client.</summary>
    Private Sub SaveTabFields()
        For Each loTab In KeptTabs()
            Dim lcFields = String.Join(vbLf, TabFields(loTab).Where(Function(f) f.EditValue IsNot Nothing AndAlso CStr(f.EditValue) <> "").
                                                 Select(Function(f) f.Name & "=" & CStr(f.EditValue).Replace(vbLf, " ")))
            Dim loFields As New ArrayList From {"oresult¥O¥C¥", "icclientcode¥I¥C¥" & ctxtClientCode.Text.Trim(), "ictab¥I¥C¥" & loTab.GetType().Name, "icfields¥I¥C¥" & lcFields}
            LD_ExecProcedure("ZENSATRO.sp_saveclientmastertab", loFields, gcUserId, gcUserPass, gcDataString(0), 1)
        Next
    End Sub

    ''' <summary>Shows the fields kept on each tab for the client found.</summary>
    Private Sub ShowTabFields(pcClientCode As String)
        Dim loFields As New ArrayList From {"oresult¥O¥C¥", "icclientcode¥I¥C¥" & pcClientCode, "ocurtabs¥O¥R¥"}
        Dim ldtFields = TryCast(LD_ExecProcedure("ZENSATRO.sp_clientmastertabs", loFields, gcUserId, gcUserPass, gcDataString(0), 3), DataTable)
        If ldtFields Is Nothing Then Exit Sub
        For Each loTab In KeptTabs()
            Dim loTabFields = TabFields(loTab)
            For Each ldrField As DataRow In ldtFields.Select("ctab = '" & loTab.GetType().Name & "'")
                Dim loField = loTabFields.FirstOrDefault(Function(f) f.Name = ldrField("cfield").ToString())
                If loField Is Nothing Then Continue For
                If TypeOf loField Is CheckEdit Then
                    CType(loField, CheckEdit).Checked = CBool(ldrField("cvalue"))
                ElseIf TypeOf loField Is DateEdit Then
                    loField.EditValue = CDate(ldrField("cvalue"))
                Else
                    loField.EditValue = ldrField("cvalue").ToString()
                End If
            Next
        Next
    End Sub
End Class
