' Members moved aside from frmClmastModification.2.designer.vb and .35.vb: each repeats a member that a built piece
' holds (the constructor and the entry flags of .3.2.vb and .2.2.vb, the amounts of .3.2.vb, the designer attribute of
' .designer.vb, the property of .3.2.vb); this file stays out of the build.
Partial Class frmClmastModification
    Public Shared poachkentry As String = EncodedStrings.Decode(2134) 'Changed - 14.06.2018 - LDSTARTnew
    Public Shared proxychkentry As String = EncodedStrings.Decode(2134)
    Public Shared Marginchkentry As String = EncodedStrings.Decode(2134)
    Public Shared MarginMoneychkentry As String = EncodedStrings.Decode(2134)  'Changed - 14.06.2018 - LDEND
    Public lnmaxamount As Long
    Public lnminamount As Long
    Public Sub New()
        InitializeComponent()
        InitializeControls()
    End Sub
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then components.Dispose()
        MyBase.Dispose(disposing)
    End Sub
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
    Property pEConDietSeg() As Object
    ' Moved aside from .24.2.vb until frmPcrChangesDetails, which reads FrmDalvezoPCR's client and transaction, comes in
    ' with the other PCR screens: it goes back into .24.2.vb then.
    Private Sub SimpleButton1_Click(sender As Object, e As EventArgs) Handles cmdchangedata.Click
        Dim lousr As New frmPcrChangesDetails
        lousr.ShowDialog(Me)
    End Sub
End Class
