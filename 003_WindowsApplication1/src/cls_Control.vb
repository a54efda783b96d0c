''' <summary>
''' Supplies per-screen lists of Part items, each pairing a form control's name with help text for
''' it. client_master and Kra_Details build a new List on every call, in a fixed order, so callers
''' never share a list. Part's equality looks only at ControlName, using case-sensitive ordinal
''' comparison, so two Parts with the same name but different messages count as equal, while
''' "txtpan" and "txtPan" do not.
''' </summary>
Public Class cls_Control
    Public Class Part
        Implements IEquatable(Of cls_Control.Part)
        Public Property ControlName As String
            Get
                Return _ControlName
            End Get
            Set(value As String)
                _ControlName = value
            End Set
        End Property
        Private _ControlName As String

        Public Property Message As String
            Get
                Return _Message
            End Get
            Set(value As String)
                _Message = value
            End Set
        End Property
        Private _Message As String

        ''' <summary>
        ''' Joins name and message with " - ", so "cmbTitle" yields "cmbTitle - Select the
        ''' appropriate title for the client."; a Nothing name or message adds nothing, because
        ''' &amp; treats Nothing as empty.
        ''' </summary>
        Public Overrides Function ToString() As String
            Return "" & ControlName & " - " & Message
        End Function

        ''' <summary>
        ''' Overloads rather than overrides Object.Equals, so this version runs when the argument is
        ''' typed as Part, as in List(Of Part).Contains or IndexOf through the default equality
        ''' comparer.
        ''' </summary>
        Public Overloads Function Equals(other As cls_Control.Part) As Boolean Implements IEquatable(Of cls_Control.Part).Equals
            ' A Nothing argument never matches, so a search reports no match instead of comparing
            ' names.
            If other Is Nothing Then Return False
            Return Me.ControlName.Equals(other.ControlName)
        End Function
    End Class


    Public Class client_master
        ''' <summary>
        ''' Returns fifteen named controls in screen order, followed by eight entries whose name and
        ''' message are both empty.
        ''' </summary>
        Public Function General_Info() As List(Of cls_Control.Part)

            Dim cItems As New List(Of cls_Control.Part)

            cItems.Add(New cls_Control.Part() With {.ControlName = "txtClientName", .Message = "Enter client name."})
            cItems.Add(New cls_Control.Part() With {.ControlName = "txtClientId", .Message = "Client ID is auto-generated. Please do not modify it."})
            cItems.Add(New cls_Control.Part() With {.ControlName = "cmbTitle", .Message = "Select the appropriate title for the client."})
            cItems.Add(New cls_Control.Part() With {.ControlName = "cmbSource", .Message = "Select the appropriate lead source for the client."})
            cItems.Add(New cls_Control.Part() With {.ControlName = "cmbadvisiorName", .Message = "Select the appropriate advisor for the client."})
            cItems.Add(New cls_Control.Part() With {.ControlName = "cmbRegion", .Message = "Select the appropriate region for the client."})

            cItems.Add(New cls_Control.Part() With {.ControlName = "cmbType", .Message = "Select the correct CP Type."})
            cItems.Add(New cls_Control.Part() With {.ControlName = "cmbStatus", .Message = "Select the appropriate status for the client."})
            cItems.Add(New cls_Control.Part() With {.ControlName = "datEffectiveDate", .Message = "Specify the effective date."})

            cItems.Add(New cls_Control.Part() With {.ControlName = "txtPan", .Message = "Enter the client’s PAN number."})
            cItems.Add(New cls_Control.Part() With {.ControlName = "txtAdhaar", .Message = "Enter the client’s Aadhaar number."})
            cItems.Add(New cls_Control.Part() With {.ControlName = "currEmail", .Message = "Enter the client’s primary email address."})
            cItems.Add(New cls_Control.Part() With {.ControlName = "currEmail2", .Message = "Enter the client’s secondary email address."})
            cItems.Add(New cls_Control.Part() With {.ControlName = "txtWebsite", .Message = "Enter the client’s primary phone number."})
            cItems.Add(New cls_Control.Part() With {.ControlName = "txtWebsite2", .Message = "Enter the client’s secondary contact number."})
            ' All eight empty-name entries are equal to one another under Part.Equals, so a
            ' Contains or IndexOf search by an empty name finds the first of them.
            cItems.Add(New cls_Control.Part() With {.ControlName = "", .Message = ""})
            cItems.Add(New cls_Control.Part() With {.ControlName = "", .Message = ""})
            cItems.Add(New cls_Control.Part() With {.ControlName = "", .Message = ""})
            cItems.Add(New cls_Control.Part() With {.ControlName = "", .Message = ""})
            cItems.Add(New cls_Control.Part() With {.ControlName = "", .Message = ""})
            cItems.Add(New cls_Control.Part() With {.ControlName = "", .Message = ""})
            cItems.Add(New cls_Control.Part() With {.ControlName = "", .Message = ""})
            cItems.Add(New cls_Control.Part() With {.ControlName = "", .Message = ""})

            Return cItems
        End Function

    End Class

    Public Class Kra_Details
        ''' <summary>
        ''' Returns six items; txtFhkraPan appears twice with different messages, and because
        ''' equality uses the name alone, IndexOf returns the position of the first one.
        ''' </summary>
        Public Function tbpgfhkradetails() As List(Of cls_Control.Part)

            Dim cItems As New List(Of cls_Control.Part)

            cItems.Add(New cls_Control.Part() With {.ControlName = "cmbKraStatus", .Message = "Enter the KRA status for the client."})
            cItems.Add(New cls_Control.Part() With {.ControlName = "txtFhkraPan", .Message = "Enter First Holder KRA PAN number"})
            cItems.Add(New cls_Control.Part() With {.ControlName = "cmbfhkraverificationstatus", .Message = "Enter the First Holder KRA Verification Status for the client."})
            cItems.Add(New cls_Control.Part() With {.ControlName = "txtFhkraPan", .Message = "Enter First Holder KRA DPID number"})
            cItems.Add(New cls_Control.Part() With {.ControlName = "cmbFhKraMapinType", .Message = "Select First Holder KRA Map-in Type"})
            cItems.Add(New cls_Control.Part() With {.ControlName = "txtfhMapinId", .Message = "Enter First Holder KRA Mapin-ID number"})
            Return cItems
        End Function
        ''' <summary>
        ''' Repeats the two first-holder map-in entries before the two second-holder ones, giving
        ''' four items.
        ''' </summary>
        Public Function tbpgshkradetails() As List(Of cls_Control.Part)

            Dim cItems As New List(Of cls_Control.Part)

            cItems.Add(New cls_Control.Part() With {.ControlName = "cmbFhKraMapinType", .Message = "Select First Holder KRA Map-in Type"})
            cItems.Add(New cls_Control.Part() With {.ControlName = "txtfhMapinId", .Message = "Enter First Holder KRA Mapin-ID number"})
            cItems.Add(New cls_Control.Part() With {.ControlName = "cmbshmapintype", .Message = "Select Second Holder KRA Map-in Type"})
            cItems.Add(New cls_Control.Part() With {.ControlName = "txtshmapinid", .Message = "Enter Second Holder KRA Mapin-ID number"})
            Return cItems
        End Function
        ''' <summary>
        ''' The lowercase names here, such as txtpan, do not equal the mixed-case names in
        ''' General_Info under the case-sensitive comparison.
        ''' </summary>
        Public Function tbpgthkradetails() As List(Of cls_Control.Part)

            Dim cItems As New List(Of cls_Control.Part)

            cItems.Add(New cls_Control.Part() With {.ControlName = "cmbexistingkra", .Message = "Enter the Existing KRA status for the client."})
            cItems.Add(New cls_Control.Part() With {.ControlName = "txtpan", .Message = "Enter the client’s PAN number."})
            cItems.Add(New cls_Control.Part() With {.ControlName = "cmbverificationstatus", .Message = "Enter the the Verification Status for the client."})
            cItems.Add(New cls_Control.Part() With {.ControlName = "txtdpid", .Message = "Enter DPID number"})

            Return cItems
        End Function

    End Class

End Class
