''' <summary>
''' Holds lists that pair form control names with the prompt message for each control, grouped by
''' form section: one list for the client master's general information and three for the KRA detail
''' tabs. Every call builds a new list in a fixed order, so a caller may change the list it gets
''' without affecting later calls. Two entries count as equal when their ControlName values match.
''' </summary>
Public Class cls_Control
    ''' <summary>
    ''' One entry: a control's name and the message shown for it.
    ''' </summary>
    Public Class Part
        Implements IEquatable(Of Part)

        Public Property ControlName As String
        Public Property Message As String

        Public Overrides Function ToString() As String
            ' String concatenation with +; a Nothing name or message simply drops out of the text.
            Return "ControlName: " + ControlName + "   Message: " + Message
        End Function

        ''' <summary>
        ''' Equality ignores Message, so List.Contains and IndexOf find an entry by name alone.
        ''' ControlName on the instance being compared must not be Nothing, or the call throws.
        ''' </summary>
        Public Overloads Function Equals(other As Part) As Boolean Implements IEquatable(Of Part).Equals
            If other Is Nothing Then Return False
            Return (Me.ControlName.Equals(other.ControlName))
        End Function
    End Class

    Public Class client_master
        Public Function General_Info() As List(Of Part)
            ' Twenty-three entries, kept in the order they are added, from the prefix down to the
            ' mother's name.
            Dim list As New List(Of Part)

            list.Add(New Part With {.ControlName = "leGenprefix", .Message = "Select prefix"})
            list.Add(New Part With {.ControlName = "ctxtGenCommonBranch", .Message = "Select branch"})
            list.Add(New Part With {.ControlName = "ctxtGenfirstname", .Message = "Enter firstname"})
            list.Add(New Part With {.ControlName = "ctxtGenmiddlename", .Message = "Enter middlename"})
            list.Add(New Part With {.ControlName = "ctxtGenlastname", .Message = "Enter lastname"})
            list.Add(New Part With {.ControlName = "ntxtgenisdno", .Message = "Enter ISD No"})
            list.Add(New Part With {.ControlName = "ctxtGenisdstdno", .Message = "Enter Isd/Std No"})
            list.Add(New Part With {.ControlName = "ctxtGenresidence", .Message = "Enter residence"})
            list.Add(New Part With {.ControlName = "ctxtGenfax", .Message = "Enter fax"})
            list.Add(New Part With {.ControlName = "ctxtGenmobileno", .Message = "Enter mobileno"})
            list.Add(New Part With {.ControlName = "ddpgendob", .Message = "Enter dob"})
            list.Add(New Part With {.ControlName = "ctxtGenofficeno", .Message = "Enter officeno"})
            list.Add(New Part With {.ControlName = "ctxtGenpan", .Message = "Enter panno"})
            list.Add(New Part With {.ControlName = "ctxtGencorreline1", .Message = "Enter line1"})
            list.Add(New Part With {.ControlName = "ctxtGencorreline2", .Message = "Enter line2"})
            list.Add(New Part With {.ControlName = "ctxtGencorreline3", .Message = "Enter line3"})
            list.Add(New Part With {.ControlName = "leGencorrestate", .Message = "Enter state"})
            list.Add(New Part With {.ControlName = "ctxtGencorrecity", .Message = "Enter city"})
            list.Add(New Part With {.ControlName = "ctxtGencorrepin", .Message = "Enter pin"})
            list.Add(New Part With {.ControlName = "ctxtGencorrecountry", .Message = "Enter country"})
            list.Add(New Part With {.ControlName = "ctxtGencorreemail", .Message = "Enter email"})
            list.Add(New Part With {.ControlName = "ctxtGenfathername", .Message = "Enter fathername"})
            list.Add(New Part With {.ControlName = "ctxtGenmothermaidenname", .Message = "Enter mother name"})

            Return list
        End Function
    End Class

    Public Class Kra_Details
        Public Function tbpgfhkradetails() As List(Of Part)
            Dim list As New List(Of Part)

            list.Add(New Part With {.ControlName = "ctxtfhkraentity", .Message = "Enter kra entity"})
            list.Add(New Part With {.ControlName = "ctxtfhkraposcode", .Message = "Enter kra poscode"})
            list.Add(New Part With {.ControlName = "ddpfhkraappldt", .Message = "Enter kra appldt"})
            ' This entry has the same ControlName as the one two lines up. Under Part.Equals the
            ' two are equal, so IndexOf on this list returns the earlier entry.
            list.Add(New Part With {.ControlName = "ctxtfhkraposcode", .Message = "Enter kraposcode"})
            ' The first holder's own correspondence address-proof and ref-id fields.
            list.Add(New Part With {.ControlName = "lefhkracorraddressproof", .Message = "Enter kra corraddproof"})
            list.Add(New Part With {.ControlName = "ctxtfhkracorrrefid", .Message = "Enter kra corrrefid"})
            Return list
        End Function

        ''' <summary>
        ''' Four entries, each of whose messages is "Enter" followed by the control name itself.
        ''' </summary>
        Public Function tbpgshkradetails() As List(Of Part)
            Dim list As New List(Of Part)

            list.Add(New Part With {.ControlName = "leshkracorraddproof", .Message = "Enter leshkracorraddproof"})
            list.Add(New Part With {.ControlName = "ctxtshkracorrrefid", .Message = "Enter ctxtshkracorrrefid"})
            list.Add(New Part With {.ControlName = "ddpshkracorraddproofdt", .Message = "Enter ddpshkracorraddproofdt"})
            list.Add(New Part With {.ControlName = "leshkracorrstate", .Message = "Enter leshkracorrstate"})
            Return list
        End Function

        ''' <summary>
        ''' Mirrors tbpgshkradetails entry for entry, with the th prefix in place of sh.
        ''' </summary>
        Public Function tbpgthkradetails() As List(Of Part)
            Dim list As New List(Of Part)

            list.Add(New Part With {.ControlName = "lethkracorraddproof", .Message = "Enter lethkracorraddproof"})
            list.Add(New Part With {.ControlName = "ctxtthkracorrrefid", .Message = "Enter ctxtthkracorrrefid"})
            list.Add(New Part With {.ControlName = "ddpthkracorraddproofdt", .Message = "Enter ddpthkracorraddproofdt"})
            list.Add(New Part With {.ControlName = "lethkracorrstate", .Message = "Enter lethkracorrstate"})
            Return list
        End Function


    End Class


End Class
