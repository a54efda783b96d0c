' Clears the placeholder text of selected text editors in a client form layout, picking them by
' tab index; the container is untyped, so every member access is resolved at run time.
Option Compare Text

Imports System.ComponentModel
Imports System.Runtime.Remoting
Imports CCMService.Entity
Imports DevExpress.Utils.Drawing
Imports DevExpress.XtraBars.Forms
Imports DevExpress.XtraEditors
Imports DevExpress.XtraLayout
Imports DevExpress.XtraLayout.Customization
Imports DevExpress.XtraLayout.Utils
Imports DevExpress.XtraSpreadsheet

Partial Public Class FrmClientMaster_New
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Only direct children of the container's first item are visited; nested groups are skipped
    ''' rather than searched, so editors inside them keep their null text.
    ''' </summary>
    Private Sub setclient(container As Object)

        ' Any run-time failure ends the loop silently, leaving editors handled so far changed and
        ' the rest untouched.
        Try

            For Each fil In container.Items(0).Items


                If Not TypeOf fil Is LayoutControlGroup And Not TypeOf fil Is TabbedControlGroup And Not TypeOf fil Is LayoutControl Then
                    If TypeOf fil.Control Is TextEdit Then
                        If Not String.IsNullOrEmpty(fil.Control.TabIndex) Then
                            ' Matching is by tab index, so reordering tabs in the designer changes
                            ' which editors lose their null text.
                            Select Case fil.Control.TabIndex
                                Case 18, 566, 530, 281, 289, 701, 677, 647, 624, 1099, 1070, 1076, 1074, 440, 432, 957, 959, 961,
                                 6, 708, 684, 652, 637, 561, 104, 165, 166, 167, 443, 435, 408, 972, 975, 978, 993, 996, 999,
                                 388, 389, 387, 922, 300, 1008, 1010, 1120, 9, 703, 562, 106, 86, 85, 1124, 907, 851, 342, 341,
                                 924, 302, 1009, 1011, 883, 445, 437, 409, 949, 950, 974, 977, 980, 995, 998, 1001
                                    fil.Control.Properties.NullText = String.Empty
                                ' These two indexes get the same treatment as the list above.
                                Case 107, 1040 ''added on 14032025 task 72452
                                    fil.Control.Properties.NullText = String.Empty
                            End Select
                        End If
                    End If
                End If

            Next
        Catch ex As Exception

        End Try
    End Sub
End Class
