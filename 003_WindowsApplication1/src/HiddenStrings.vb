' The program's readers of its hidden string table, under the names its files call them; no file held them. Each
' gives the string at offset n of that table, 008's Resources.StringResources, which is not in the repository, so
' every lookup gives Nothing (README, Hidden strings). Nothing here decodes: a reader only hands the offset on.
Namespace Global.A
    Friend NotInheritable Class StringResources
        Public Shared Function GetString(ByVal n As Integer) As String
            Return Global.Resources.StringResources.ReadString(n)
        End Function
    End Class
    Friend NotInheritable Class ccdeda7cb7de18ad0e3a33e70934b377d
        Public Shared Function cda349dbc7c82f72eec74e03f8d61da9b(ByVal n As Integer) As String
            Return Global.Resources.StringResources.ReadString(n)
        End Function
    End Class
End Namespace

Namespace Global
    Public Class StringTable
        Public Shared Function GetString(ByVal n As Integer) As String
            Return Global.Resources.StringResources.ReadString(n)
        End Function
        Public Shared Function GetText(ByVal n As Integer) As String
            Return GetString(n)
        End Function
        Public Shared Function Lookup(ByVal n As Integer) As String
            Return GetString(n)
        End Function
        Public Shared Function Text(ByVal n As Integer) As String
            Return GetString(n)
        End Function
        Public Shared Function Decode(ByVal n As Integer) As String
            Return GetString(n)
        End Function
    End Class

    Public NotInheritable Class MainConfiguration
        Public Shared Function GetString(ByVal n As Integer) As String
            Return StringTable.GetString(n)
        End Function
    End Class

    Public NotInheritable Class StringStore
        Public Shared Function GetString(ByVal n As Integer) As String
            Return StringTable.GetString(n)
        End Function
        Public Shared Function GetText(ByVal n As Integer) As String
            Return StringTable.GetString(n)
        End Function
    End Class

    Public NotInheritable Class StringDecoder
        Public Shared Function Decode(ByVal n As Integer) As String
            Return StringTable.GetString(n)
        End Function
    End Class

    Public NotInheritable Class EncodedStrings
        Public Shared Function GetString(ByVal n As Integer) As String
            Return Global.StringTable.GetString(n)
        End Function
        Public Shared Function Decode(ByVal n As Integer) As String
            Return Global.StringTable.GetString(n)
        End Function
        Public NotInheritable Class StringTable
            Public Shared Function GetString(ByVal n As Integer) As String
                Return Global.StringTable.GetString(n)
            End Function
        End Class
    End Class

    Public Module HiddenStringReaders
        Public Function gctext(ByVal n As Integer) As String
            Return StringTable.GetString(n)
        End Function
        Public Function gnc(ByVal n As Integer) As String
            Return StringTable.GetString(n)
        End Function
        Public Function DecodeString(ByVal n As Integer) As String
            Return StringTable.GetString(n)
        End Function
        Public Function AT(ByVal n As Integer) As String
            Return StringTable.GetString(n)
        End Function
        Public Function LRS(ByVal n As Integer) As String
            Return StringTable.GetString(n)
        End Function
        Public Function getRes(ByVal n As Integer) As String
            Return StringTable.GetString(n)
        End Function
        Public Function DisplayMessage(ByVal n As Integer) As String
            Return StringTable.GetString(n)
        End Function
        ' The report screens' readers: captions, lookup columns, filter texts and grid messages by offset.
        Public Function gp_Rlbl(ByVal n As Integer) As String
            Return StringTable.GetString(n)
        End Function
        Public Function LookUpValueGet(ByVal n As Integer) As String
            Return StringTable.GetString(n)
        End Function
        Public Function LangCapDic(ByVal n As Integer) As String
            Return StringTable.GetString(n)
        End Function
        Public Function gf_list_function(ByVal n As Integer) As String
            Return StringTable.GetString(n)
        End Function
        Public Function getMessages(ByVal n As Integer, ByVal p_cLanguage As String, ByVal p_cDatabase As String) As String
            Return StringTable.GetString(n)
        End Function
        ' The client master's keyboard piece (FrmClientMaster_New.89): its modes, menu names and quick-search query.
        Public Function StrRes(ByVal n As Integer) As String
            Return StringTable.GetString(n)
        End Function
    End Module
End Namespace

Namespace Global
    ' The account group master's role names and help topics, read by offset from the hidden table.
    Public NotInheritable Class ChZennorio
        Public Shared ReadOnly Property ChZENNORIO1483 As String
            Get
                Return StringTable.GetString(1483)
            End Get
        End Property
        Public Shared ReadOnly Property ChZENNORIO1484 As String
            Get
                Return StringTable.GetString(1484)
            End Get
        End Property
        Public Shared ReadOnly Property ChZENNORIO1485 As String
            Get
                Return StringTable.GetString(1485)
            End Get
        End Property
        Public Shared ReadOnly Property ChZENNORIO1486 As String
            Get
                Return StringTable.GetString(1486)
            End Get
        End Property
        Public Shared ReadOnly Property ChZENNORIO2160 As String
            Get
                Return StringTable.GetString(2160)
            End Get
        End Property
        Public Shared ReadOnly Property ChZENNORIO12102 As String
            Get
                Return StringTable.GetString(12102)
            End Get
        End Property
        Public Shared ReadOnly Property ChZENNORIO21120 As String
            Get
                Return StringTable.GetString(21120)
            End Get
        End Property
        Public Shared ReadOnly Property ChZENNORIO21121 As String
            Get
                Return StringTable.GetString(21121)
            End Get
        End Property
    End Class
End Namespace

' clsletter.4.vb imports the reader as WindowsApplication1.StringTable and calls GetString on its own: the same
' readers, under the project's namespace.
Public NotInheritable Class StringTable
    Inherits Global.StringTable
End Class

Namespace Global
    ''' <summary>The message file: message n is the string at offset n of the hidden table.</summary>
    Public NotInheritable Class MessageFile
        Public Class Message
            Public Description As String
        End Class
        Public Shared Function GetMessage(ByVal n As Integer) As Message
            Return New Message With {.Description = StringTable.GetString(n)}
        End Function
    End Class
End Namespace

Namespace Global
    ''' <summary>The reference master's reader: caption n is the string at offset n of the hidden table.</summary>
    Public NotInheritable Class CCMMsg
        Public Shared Function FormCaption(ByVal n As Integer) As String
            Return StringTable.GetString(n)
        End Function
    End Class
    ''' <summary>FrmCDSLCompany's designer reads its captions as EncodedText.Decode(n): the string at offset n.</summary>
    Public NotInheritable Class EncodedText
        Public Shared Function Decode(ByVal n As Integer) As String
            Return StringTable.GetString(n)
        End Function
    End Class
    ''' <summary>The L&D scrip company master reads its messages as _LDMasterMsg.GetMessage(n): the string at offset n.</summary>
    Public NotInheritable Class _LDMasterMsg
        Public Shared Function GetMessage(ByVal n As Integer) As String
            Return StringTable.GetString(n)
        End Function
    End Class
    ''' <summary>The NSDL charges screen's designer reads its captions and names as StringDecryptor.Decrypt(n): the string at offset n.</summary>
    Public NotInheritable Class StringDecryptor
        Public Shared Function Decrypt(ByVal n As Integer) As String
            Return StringTable.GetString(n)
        End Function
    End Class
    ''' <summary>frmDpDetailsMaster reads its column names and SQL as Traceability.getFixText(n): the string at offset n.</summary>
    Public NotInheritable Class Traceability
        Public Shared Function getFixText(ByVal n As Integer) As String
            Return StringTable.GetString(n)
        End Function
    End Class
    ''' <summary>frmDpDetailsMaster reads its messages and SQL as ICAR.getMessage(n): the string at offset n.</summary>
    Public NotInheritable Class ICAR
        Public Shared Function getMessage(ByVal n As Integer) As String
            Return StringTable.GetString(n)
        End Function
    End Class
End Namespace
