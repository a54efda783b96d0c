' Disables, on three layout panels of the client master form, every control that the tblcolumns
' table marks as a dummy field for the LD program. One query fetches the control names, then the
' same rows are matched against the LD details, general info and KRA details panels in turn.
' Option Compare Text makes every string comparison here case-insensitive, including the tab code
' and control-name matches.
Option Compare Text

Imports Microsoft.VisualBasic.ControlChars
Imports Microsoft.VisualBasic
Imports Microsoft.Win32
Imports System.IO
Imports System.Security.Cryptography
Imports DevExpress.XtraGrid
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.Xpo
Imports System.Net
Imports System.Data
Imports System.Data.OleDb
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors.Controls

Imports System.Data.Common
Imports Oracle.ManagedDataAccess.Client
Imports DevExpress.XtraNavBar
Imports DevExpress.XtraSpellChecker
Imports DevExpress.XtraBars.Ribbon

Partial Module generalmodule

    ''' <summary>
    ''' Only the tab code "LD" (in any letter case) does any work; any other value leaves all
    ''' controls untouched, and the function returns True in every path.
    ''' </summary>
    Public Function setdummydisable(ByRef lctabname As String) As Boolean
        Dim ldtcontroldetails As DataTable
        Dim gcErrms, lcstr, lccontrolname As String
        Dim llreturn As Boolean = True
        lcstr = "" : gcErrms = ""
        If lctabname = "LD" Then
            ' Rows are limited to operator ZENSATRO, CDUMMYFIELD = 'Y' and either company code
            ' '0000' or the current company from gCompanyinfo(16), whose single quotes are doubled
            ' so the literal stays well-formed.
            lcstr = "" : lcstr += "Select ccontrolcaption,cprogramselected,CCONTROLNAME,ncolumnindex,CMANDATORY from tblcolumns " : lcstr += _
                "where cprogramselected = '" & lctabname & "' " : lcstr += "and upper(coperator) = 'ZENSATRO'  " : _
                lcstr += "and CDUMMYFIELD = 'Y'  and ccompcd in ('0000','" & Replace(gCompanyinfo(16) & "", "'", "''") & "')"
            ldtcontroldetails = LD_DataTable(lcstr, gcUserId, gcUserPass, gcDataString(0), gcErrms)
            ' A Nothing or empty result skips this panel, so the form is left as it was rather
            ' than raising an error.
            If ldtcontroldetails IsNot Nothing Then
                If ldtcontroldetails.Rows.Count > 0 Then
                    Dim x As Integer
                    For x = 0 To ldtcontroldetails.Rows.Count - 1
                        lccontrolname = ldtcontroldetails.Rows(x)("CCONTROLNAME").ToString.Trim
                        Dim loitem, loctrl As Object
                        ' Items are late-bound, so only those whose type name is LayoutControlItem
                        ' are inspected; a row whose name matches no control here simply disables
                        ' nothing.
                        For Each loitem In FrmClientMaster_New.loUsrLDDetails.LayoutControl1.Items
                            If loitem.typename = "LayoutControlItem" Then
                                If loitem.control.name = lccontrolname Then
                                    ' The empty Catch lets one control that refuses the change be
                                    ' skipped without stopping the loop over the remaining rows.
                                    Try
                                        loitem.control.enabled = False
                                    Catch ex As Exception

                                    End Try
                                End If
                            End If
                        Next
                    Next
                End If
            End If
            ' The same rows are applied to the general info panel, so a dummy field with the same
            ' control name there is disabled too.
            If ldtcontroldetails IsNot Nothing Then
                If ldtcontroldetails.Rows.Count > 0 Then
                    Dim x As Integer
                    For x = 0 To ldtcontroldetails.Rows.Count - 1
                        lccontrolname = ldtcontroldetails.Rows(x)("CCONTROLNAME").ToString.Trim
                        Dim loitem, loctrl As Object
                        For Each loitem In FrmClientMaster_New.loUsrGenInfo.LayoutControl1.Items
                            If loitem.typename = "LayoutControlItem" Then
                                If loitem.control.name = lccontrolname Then
                                    Try
                                        loitem.control.enabled = False
                                    Catch ex As Exception

                                    End Try
                                End If
                            End If
                        Next
                    Next
                End If
            End If
            ' The KRA details panel is the last of the three to be processed with the same rows.
            If ldtcontroldetails IsNot Nothing Then
                If ldtcontroldetails.Rows.Count > 0 Then
                    Dim x As Integer
                    For x = 0 To ldtcontroldetails.Rows.Count - 1
                        lccontrolname = ldtcontroldetails.Rows(x)("CCONTROLNAME").ToString.Trim
                        Dim loitem, loctrl As Object
                        For Each loitem In FrmClientMaster_New.loUsrKRADetails.LayoutControl1.Items
                            If loitem.typename = "LayoutControlItem" Then
                                If loitem.control.name = lccontrolname Then
                                    Try
                                        loitem.control.enabled = False
                                    Catch ex As Exception

                                    End Try
                                End If
                            End If
                        Next
                    Next
                End If
            End If
        End If
        Return llreturn
    End Function
End Module
