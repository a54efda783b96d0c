' Names that frmClientVerifyTransmit's built pieces (.3.vb, the designer) read and no file holds. Its other code pieces
' (.4.vb to .16.vb) are other programs' and stay out of the build (the .vbproj says why).
Partial Public Class frmClientVerifyTransmit

    ''' <summary>The server's date, to which the load sets both dates: this program's system date of the login.</summary>
    Private ReadOnly Property gtserverdate As Date
        Get
            Return gcSystemdate
        End Get
    End Property

    ''' <summary>Whether the OMS source updation options run: no setting of this program gives it.</summary>
    Private gcOmsUpdationFlag As String = ""

    ''' <summary>The employee's profile, whose 17th item "BO" shows the merge client code: this program's users have none.</summary>
    Private gt_EmployeeProfile(16) As String

    ' The loaders of the options (Slot Verification, Uncovered Urls, In-progress, Pagination, Line of Business, OMS
    ' source updation) that the other programs' pieces list in leOption (.11.vb); none stands in the built pieces, so
    ' leOption offers none and Refresh loads no option's rows.
    Private Sub ch_Slot_Verification()
    End Sub

    Private Sub ch_scrVerifyInProgress()
    End Sub

    Private Sub ch_scr_Pagination()
    End Sub

    Private Sub ch_scr_LineOfBusiness()
    End Sub

    Private Sub ch_scr_Updation()
    End Sub

End Class

Namespace My.Resources
    ''' <summary>The program's images under the name the verify and transmit layout reads them by.</summary>
    Friend NotInheritable Class CCMImagesV2
        Friend Shared ReadOnly Property LD_SEND_EMAIL As Drawing.Bitmap
            Get
                Return Resources.LD_SEND_EMAIL
            End Get
        End Property

        Friend Shared ReadOnly Property LD_VERIFY As Drawing.Bitmap
            Get
                Return Resources.LD_VERIFY
            End Get
        End Property
    End Class
End Namespace
