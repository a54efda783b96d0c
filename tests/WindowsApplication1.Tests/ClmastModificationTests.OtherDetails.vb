Imports System.Reflection
Imports System.Windows.Forms
Imports Xunit

' The modification screen's other details (UsrOtherDetails2.5).
Partial Public Class ClmastModificationTests
    ''' <summary>A client loaded with no stored Aadhaar: twelve equal digits typed and left show the message, masked,
    ''' and keep the user in the box; so does a character other than Y or N in the internet trading box.</summary>
    <Fact>
    Public Sub AnInvalidAadhaarOrInternetTradingFlagKeepsTheUserInTheBox()
        Dim masked = GetType(WindowsApplication1.frmLogin).Assembly.GetType("WindowsApplication1.generalmodule").GetField("gbmaskeddata")
        masked.SetValue(Nothing, True)
        Try
            Using details As New WindowsApplication1.UsrOtherDetails2()
                Dim validating = GetType(Control).GetMethod("OnValidating", BindingFlags.Instance Or BindingFlags.NonPublic)
                Dim part = Function(name As String) CType(details.GetType().GetProperty(name, BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(details), DevExpress.XtraEditors.TextEdit)
                Dim leave = Function(name As String, text As String, message As String) As Boolean
                                Dim box = part(name)
                                box.Text = text
                                Dim leaving As New System.ComponentModel.CancelEventArgs()
                                Assert.Equal({message}, OtherMastersTests.Doing(Sub() validating.Invoke(box, {leaving})))
                                Return leaving.Cancel
                            End Function
                part("ctxtldadarnumber").Properties.AccessibleDescription = ""
                Assert.True(leave("ctxtldadarnumber", "111111111111", "Invalid Aadhar Id"))
                Assert.Equal("11******1111", part("ctxtldadarnumber").Text)
                Assert.True(leave("ctxtldinternettradingclient", "X", "Invalid Character"))
            End Using
        Finally
            masked.SetValue(Nothing, False)
        End Try
    End Sub
End Class
