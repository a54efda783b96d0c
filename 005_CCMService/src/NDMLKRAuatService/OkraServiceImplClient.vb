' Message contracts for a second endpoint of the same service, kept in the NDMLKRAuatService
' namespace and matching the live definitions except where noted. The getPanDetail,
' processModification and processPanFile requests put okraCd in the fifth body position, where the
' live requests use ETT_CY. The element name follows the field name, so the wire element differs
' as well. processPanFileResponse and registrationResponse reuse the live classes by inheritance,
' while the other replies are declared again here. No client class is declared in this namespace.
Option Strict Off
Option Explicit On


Namespace NDMLKRAuatService

    ''' <summary>
    ''' getPanDetail request for this namespace: same wrapper element, types and Order values as the
    ''' live one, with okraCd as the fifth member.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")>  _
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    <System.ServiceModel.MessageContractAttribute(WrapperName:="getPanDetail", WrapperNamespace:="http://common.nsdl.com", IsWrapped:=true)>  _
    Public Class getPanDetailRequest

        ''' <summary>
        ''' Nillable wrapped array with nullable items, written and read in the same way as the live
        ''' BCC_DE.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://common.nsdl.com", Order:=0),  _
         System.Xml.Serialization.XmlArrayAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=true),  _
         System.Xml.Serialization.XmlArrayItemAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public BCC_DE() As System.Nullable(Of SByte)

        ''' <summary>
        ''' The three strings at Order 1 to 3 keep the live names and positions, so only the last
        ''' member differs from the live request.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://common.nsdl.com", Order:=1),  _
         System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=true)>  _
        Public ABB_UY As String

        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://common.nsdl.com", Order:=2),  _
         System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=true)>  _
        Public CDD_ER As String

        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://common.nsdl.com", Order:=3),  _
         System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=true)>  _
        Public DRR_KD As String

        ''' <summary>
        ''' okraCd takes Order 4, the slot ETT_CY holds in the live request. Because the element
        ''' name comes from the field name, the message carries an okraCd element in that position
        ''' instead.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://common.nsdl.com", Order:=4),  _
         System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=true)>  _
        Public okraCd As String

        ''' <summary>
        ''' Parameterless constructor for the serializer. Fields left as Nothing go out as nil
        ''' elements.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub

        ''' <summary>
        ''' Positional constructor whose fifth argument is okraCd. Code written against the live
        ''' constructor compiles unchanged here but fills okraCd instead of ETT_CY.
        ''' </summary>
        Public Sub New(ByVal BCC_DE() As System.Nullable(Of SByte), ByVal ABB_UY As String, ByVal CDD_ER As String, ByVal DRR_KD As String, ByVal okraCd As String)
            MyBase.New
            Me.BCC_DE = BCC_DE
            Me.ABB_UY = ABB_UY
            Me.CDD_ER = CDD_ER
            Me.DRR_KD = DRR_KD
            Me.okraCd = okraCd
        End Sub
    End Class

    ''' <summary>
    ''' getPanDetail reply, declared as a separate class with the same single nillable array as the
    ''' live reply.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")>  _
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    <System.ServiceModel.MessageContractAttribute(WrapperName:="getPanDetailResponse", WrapperNamespace:="http://common.nsdl.com", IsWrapped:=true)>  _
    Public Class getPanDetailResponse

        ''' <summary>
        ''' A nil element leaves this field Nothing.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://common.nsdl.com", Order:=0),  _
         System.Xml.Serialization.XmlArrayAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=true),  _
         System.Xml.Serialization.XmlArrayItemAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public getPanDetailReturn() As System.Nullable(Of SByte)

        Public Sub New()
            MyBase.New
        End Sub

        Public Sub New(ByVal getPanDetailReturn() As System.Nullable(Of SByte))
            MyBase.New
            Me.getPanDetailReturn = getPanDetailReturn
        End Sub
    End Class

    ''' <summary>
    ''' getPassword request: password at Order 0 and key at Order 1, matching the live class field
    ''' for field.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")>  _
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    <System.ServiceModel.MessageContractAttribute(WrapperName:="getPassword", WrapperNamespace:="http://common.nsdl.com", IsWrapped:=true)>  _
    Public Class getPasswordRequest

        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://common.nsdl.com", Order:=0),  _
         System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=true)>  _
        Public password As String

        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://common.nsdl.com", Order:=1),  _
         System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=true)>  _
        Public key As String

        Public Sub New()
            MyBase.New
        End Sub

        ''' <summary>
        ''' Both arguments are strings, so the compiler cannot catch them being passed in the wrong
        ''' order.
        ''' </summary>
        Public Sub New(ByVal password As String, ByVal key As String)
            MyBase.New
            Me.password = password
            Me.key = key
        End Sub
    End Class

    ''' <summary>
    ''' getPassword reply holding one nillable string, which is Nothing when the service sends nil.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")>  _
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    <System.ServiceModel.MessageContractAttribute(WrapperName:="getPasswordResponse", WrapperNamespace:="http://common.nsdl.com", IsWrapped:=true)>  _
    Public Class getPasswordResponse

        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://common.nsdl.com", Order:=0),  _
         System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=true)>  _
        Public getPasswordReturn As String

        Public Sub New()
            MyBase.New
        End Sub

        Public Sub New(ByVal getPasswordReturn As String)
            MyBase.New
            Me.getPasswordReturn = getPasswordReturn
        End Sub
    End Class

    ''' <summary>
    ''' processModification request, laid out like getPanDetailRequest in this namespace, okraCd
    ''' included.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")>  _
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    <System.ServiceModel.MessageContractAttribute(WrapperName:="processModification", WrapperNamespace:="http://common.nsdl.com", IsWrapped:=true)>  _
    Public Class processModificationRequest

        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://common.nsdl.com", Order:=0),  _
         System.Xml.Serialization.XmlArrayAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=true),  _
         System.Xml.Serialization.XmlArrayItemAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public BCC_DE() As System.Nullable(Of SByte)

        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://common.nsdl.com", Order:=1),  _
         System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=true)>  _
        Public ABB_UY As String

        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://common.nsdl.com", Order:=2),  _
         System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=true)>  _
        Public CDD_ER As String

        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://common.nsdl.com", Order:=3),  _
         System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=true)>  _
        Public DRR_KD As String

        ''' <summary>
        ''' Fifth member okraCd, in the same position as in the other requests here.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://common.nsdl.com", Order:=4),  _
         System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=true)>  _
        Public okraCd As String

        Public Sub New()
            MyBase.New
        End Sub

        ''' <summary>
        ''' Same argument order as the getPanDetail constructor, with okraCd last.
        ''' </summary>
        Public Sub New(ByVal BCC_DE() As System.Nullable(Of SByte), ByVal ABB_UY As String, ByVal CDD_ER As String, ByVal DRR_KD As String, ByVal okraCd As String)
            MyBase.New
            Me.BCC_DE = BCC_DE
            Me.ABB_UY = ABB_UY
            Me.CDD_ER = CDD_ER
            Me.DRR_KD = DRR_KD
            Me.okraCd = okraCd
        End Sub
    End Class

    ''' <summary>
    ''' processModification reply. Unlike the processPanFile and registration replies, it is
    ''' declared here rather than inherited from the live namespace.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")>  _
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    <System.ServiceModel.MessageContractAttribute(WrapperName:="processModificationResponse", WrapperNamespace:="http://common.nsdl.com", IsWrapped:=true)>  _
    Public Class processModificationResponse

        ''' <summary>
        ''' Nillable array of nullable SByte, matching the live processModificationReturn.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://common.nsdl.com", Order:=0),  _
         System.Xml.Serialization.XmlArrayAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=true),  _
         System.Xml.Serialization.XmlArrayItemAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public processModificationReturn() As System.Nullable(Of SByte)

        Public Sub New()
            MyBase.New
        End Sub

        Public Sub New(ByVal processModificationReturn() As System.Nullable(Of SByte))
            MyBase.New
            Me.processModificationReturn = processModificationReturn
        End Sub
    End Class

    ''' <summary>
    ''' processPanFile request with okraCd last. Its reply type is inherited from the live namespace
    ''' instead of being declared here.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")>  _
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    <System.ServiceModel.MessageContractAttribute(WrapperName:="processPanFile", WrapperNamespace:="http://common.nsdl.com", IsWrapped:=true)>  _
    Public Class processPanFileRequest

        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://common.nsdl.com", Order:=0),  _
         System.Xml.Serialization.XmlArrayAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=true),  _
         System.Xml.Serialization.XmlArrayItemAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public BCC_DE() As System.Nullable(Of SByte)

        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://common.nsdl.com", Order:=1),  _
         System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=true)>  _
        Public ABB_UY As String

        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://common.nsdl.com", Order:=2),  _
         System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=true)>  _
        Public CDD_ER As String

        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://common.nsdl.com", Order:=3),  _
         System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=true)>  _
        Public DRR_KD As String

        ''' <summary>
        ''' okraCd again occupies Order 4.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://common.nsdl.com", Order:=4),  _
         System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=true)>  _
        Public okraCd As String

        Public Sub New()
            MyBase.New
        End Sub

        ''' <summary>
        ''' Positional constructor; the fifth argument fills okraCd.
        ''' </summary>
        Public Sub New(ByVal BCC_DE() As System.Nullable(Of SByte), ByVal ABB_UY As String, ByVal CDD_ER As String, ByVal DRR_KD As String, ByVal okraCd As String)
            MyBase.New
            Me.BCC_DE = BCC_DE
            Me.ABB_UY = ABB_UY
            Me.CDD_ER = CDD_ER
            Me.DRR_KD = DRR_KD
            Me.okraCd = okraCd
        End Sub
    End Class

    ''' <summary>
    ''' The replies of processPanFile and registration have the same shape as the live ones.
    ''' </summary>
    <System.ServiceModel.MessageContractAttribute(WrapperName:="processPanFileResponse", WrapperNamespace:="http://common.nsdl.com", IsWrapped:=true)>  _
    Public Class processPanFileResponse
        Inherits CCMService.NDMLKRAliveService.processPanFileResponse
    End Class

    ''' <summary>
    ''' Derives from the live registrationResponse, so registrationReturn and its flat, non-nillable
    ''' layout come from that class. Only the message contract attribute is restated here.
    ''' </summary>
    <System.ServiceModel.MessageContractAttribute(WrapperName:="registrationResponse", WrapperNamespace:="http://common.nsdl.com", IsWrapped:=true)>  _
    Public Class registrationResponse
        Inherits CCMService.NDMLKRAliveService.registrationResponse
    End Class

    ''' <summary>
    ''' Test request for registration: the live layout, with okraCdOrMiId in the last position.
    ''' </summary>
    <System.ServiceModel.MessageContractAttribute(WrapperName:="registration", WrapperNamespace:="http://common.nsdl.com", IsWrapped:=true)>  _
    Public Class registrationRequest

        ''' <summary>
        ''' Plain SByte array, written as one BCC_DE element per item with no enclosing element. It
        ''' is left out entirely when Nothing, because IsNullable is not set.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://common.nsdl.com", Order:=0),  _
         System.Xml.Serialization.XmlElementAttribute("BCC_DE", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public BCC_DE() As SByte

        ''' <summary>
        ''' Like the live registration strings, these members do not set IsNullable, so a Nothing
        ''' value is omitted rather than sent as nil.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://common.nsdl.com", Order:=1),  _
         System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public ABB_UY As String

        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://common.nsdl.com", Order:=2),  _
         System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public CDD_ER As String

        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://common.nsdl.com", Order:=3),  _
         System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public DRR_KD As String

        ''' <summary>
        ''' The class has only the implicit parameterless constructor, so callers set all five
        ''' fields one by one. This last field produces an okraCdOrMiId element rather than
        ''' ETT_CYOrMiId.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://common.nsdl.com", Order:=4),  _
         System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public okraCdOrMiId As String
    End Class
End Namespace
