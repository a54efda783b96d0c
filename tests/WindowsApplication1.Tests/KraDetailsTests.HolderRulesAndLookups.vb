Imports System.Windows.Forms
Imports Xunit

' The KRA modification screen's holder rules and look-ups (FrmKRADetails .8, .19).
Partial Public Class KraDetailsTests

    ''' <summary>The first holder's residential status opens the first holder's own residence proof: blank closes it,
    ''' a status opens it (.19).</summary>
    <Fact>
    Public Sub KraModificationResidentialStatusOpensTheFirstHoldersProof()
        Dim opened = KraDetailsTests.Opened()
        Try
            Dim check = opened.Screen.GetType().GetMethod("lefhkraresstatus_Validating", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic)
            Dim status = CType(OtherMastersTests.Member(opened.Screen, "lefhkraresstatus"), DevExpress.XtraEditors.LookUpEdit)
            Dim proof = CType(OtherMastersTests.Member(opened.Screen, "lefhkraresproof"), Control)
            proof.Enabled = True
            check.Invoke(opened.Screen, {status, New System.ComponentModel.CancelEventArgs()})
            Assert.False(proof.Enabled)
            status.Text = "NON RESIDENT INDIAN"
            check.Invoke(opened.Screen, {status, New System.ComponentModel.CancelEventArgs()})
            Assert.True(proof.Enabled)
        Finally
            Leave(opened)
        End Try
    End Sub

    ''' <summary>A state look-up made again keeps its two columns, the code hidden (.8).</summary>
    <Fact>
    Public Sub KraModificationStateLookupMadeAgainKeepsItsColumns()
        Dim opened = KraDetailsTests.Opened()
        Try
            Dim box = CType(OtherMastersTests.Member(opened.Screen, "lefhkrapfrstate"), DevExpress.XtraEditors.LookUpEdit)
            Dim unused = box.Handle
            GetType(Control).GetMethod("RecreateHandle", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(box, Nothing)
            unused = box.Handle
            Assert.Equal({"STAT_NAME"}, box.Properties.Columns.Cast(Of DevExpress.XtraEditors.Controls.LookUpColumnInfo)().Where(Function(c) c.Visible).Select(Function(c) c.FieldName).ToArray())
        Finally
            Leave(opened)
        End Try
    End Sub
End Class
