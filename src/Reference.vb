' Defines the client side of a SOAP service with two operations, buildEnvelope11 and createSA11,
' carried over WCF with XmlSerializer message formatting. Callers fill the data classes
' envelopeBuilder, credential and saBuilderLegacy, whose property setters all store the value and
' then raise PropertyChanged. They then call a convenience overload on Sign11SrvClient, which
' packs its arguments into a wrapped request message and calls itself through the Sign11Srv
' interface. That interface implementation passes the message unchanged to the channel that
' ClientBase opens, and the reply comes back in the matching response class, whose single return
' member is unwrapped for the caller. XML element order on the wire follows the Order value on
' each member, so renumbering them changes the message the service receives.
Option Strict On
Option Explicit On

Imports System
Imports System.Xml.Serialization
Imports System.ServiceModel
Imports System.Threading.Tasks

''' <summary>
''' Input item for buildEnvelope11, with one instance for each entry of the eb array in
''' buildEnvelope11Request. The six members serialize as unqualified child elements in the sequence
''' certId, contentSize, now, origHash, shareId, signed. That sequence comes from the Order values 0
''' to 5, not from the order in which the fields are declared.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.18408"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://service.cloud.qualeren.com/")>  _
Public Class envelopeBuilder
    Inherits Object
    Implements System.ComponentModel.INotifyPropertyChanged
    
    ''' <summary>
    ''' Private backing fields hold the state, and only the public properties below are serialized.
    ''' Code that reads or writes a field directly bypasses both the XML mapping and the change
    ''' notification.
    ''' </summary>
    Private certIdField As String
    
    ''' <summary>
    ''' contentSize, now and shareId are value types with no Specified companion, so an unset
    ''' builder still writes them, as 0, instead of leaving them out.
    ''' </summary>
    Private contentSizeField As Integer
    
    Private nowField As Long
    
    ''' <summary>
    ''' A Nothing string here or in certId or signed is left out of the XML, because the element is
    ''' not marked nullable.
    ''' </summary>
    Private origHashField As String
    
    Private shareIdField As Long
    
    Private signedField As String
    
    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=0)>  _
    Public Property certId() As String
        Get
            Return Me.certIdField
        End Get
        Set
            ' The value is stored before the event fires, so handlers that read certId see the new
            ' value.
            Me.certIdField = value
            ' The event fires on every assignment, including one that repeats the current value,
            ' and also when the serializer fills the object from a reply.
            Me.RaisePropertyChanged("certId")
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=1)>  _
    Public Property contentSize() As Integer
        Get
            Return Me.contentSizeField
        End Get
        Set
            Me.contentSizeField = value
            Me.RaisePropertyChanged("contentSize")
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=2)>  _
    Public Property now() As Long
        Get
            Return Me.nowField
        End Get
        Set
            Me.nowField = value
            Me.RaisePropertyChanged("now")
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=3)>  _
    Public Property origHash() As String
        Get
            Return Me.origHashField
        End Get
        Set
            Me.origHashField = value
            Me.RaisePropertyChanged("origHash")
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=4)>  _
    Public Property shareId() As Long
        Get
            Return Me.shareIdField
        End Get
        Set
            Me.shareIdField = value
            Me.RaisePropertyChanged("shareId")
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=5)>  _
    Public Property signed() As String
        Get
            Return Me.signedField
        End Get
        Set
            Me.signedField = value
            Me.RaisePropertyChanged("signed")
        End Set
    End Property
    
    ''' <summary>
    ''' Declared to satisfy INotifyPropertyChanged. With no handlers attached, RaiseEvent has no
    ''' effect, so setters on objects nobody observes only store the value.
    ''' </summary>
    Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
    
    ''' <summary>
    ''' Every setter in the class calls this with its own property name as a string literal.
    ''' Renaming a property therefore needs the matching string changed too, or bound listeners will
    ''' be told about a name that no longer exists.
    ''' </summary>
    Protected Sub RaisePropertyChanged(ByVal propertyName As String)
        RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
    End Sub
End Class

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.18408"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://service.cloud.qualeren.com/")>  _
Public Class credential
    Inherits Object
    Implements System.ComponentModel.INotifyPropertyChanged
    
    ''' <summary>
    ''' Sent as the first body member of both request messages, in the element named credantial.
    ''' secureInfo serializes before userId because of their Order values, and a Nothing value for
    ''' either is omitted from the XML.
    ''' </summary>
    Private secureInfoField As String
    
    Private userIdField As String
    
    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=0)>  _
    Public Property secureInfo() As String
        Get
            Return Me.secureInfoField
        End Get
        Set
            ' Same store-then-notify pattern as envelopeBuilder, so listeners receive the literal
            ' names secureInfo and userId.
            Me.secureInfoField = value
            Me.RaisePropertyChanged("secureInfo")
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=1)>  _
    Public Property userId() As String
        Get
            Return Me.userIdField
        End Get
        Set
            Me.userIdField = value
            Me.RaisePropertyChanged("userId")
        End Set
    End Property
    
    Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
    
    Protected Sub RaisePropertyChanged(ByVal propertyName As String)
        RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
    End Sub
End Class

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.18408"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://service.cloud.qualeren.com/")>  _
Public Class WSException
    Inherits Object
    Implements System.ComponentModel.INotifyPropertyChanged
    
    ''' <summary>
    ''' Carries the detail of the SOAP fault that the synchronous operations declare through
    ''' FaultContract. It is a plain data class and not an Exception, so on the client it arrives
    ''' wrapped in a FaultException(Of WSException), with the text readable from message.
    ''' </summary>
    Private messageField As String
    
    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=0)>  _
    Public Property message() As String
        Get
            Return Me.messageField
        End Get
        Set
            Me.messageField = value
            Me.RaisePropertyChanged("message")
        End Set
    End Property
    
    Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
    
    Protected Sub RaisePropertyChanged(ByVal propertyName As String)
        RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
    End Sub
End Class

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.18408"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://service.cloud.qualeren.com/")>  _
Public Class envelopeResp
    Inherits Object
    Implements System.ComponentModel.INotifyPropertyChanged
    
    ''' <summary>
    ''' Result of buildEnvelope11. Because the array uses XmlElement rather than XmlArray, each
    ''' string appears as its own repeated envelopes element with no wrapper element. For example,
    ''' three sibling envelopes elements in the reply become a three-entry array.
    ''' </summary>
    Private envelopesField As String()
    
    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute("envelopes", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=0)>  _
    Public Property envelopes() As String()
        Get
            Return Me.envelopesField
        End Get
        Set
            ' Replacing the array raises the event, but changing an entry inside the existing
            ' array does not, since that never calls this setter.
            Me.envelopesField = value
            Me.RaisePropertyChanged("envelopes")
        End Set
    End Property
    
    Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
    
    Protected Sub RaisePropertyChanged(ByVal propertyName As String)
        RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
    End Sub
End Class

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
 System.ServiceModel.MessageContractAttribute(WrapperName:="buildEnvelope11", WrapperNamespace:="http://service.cloud.qualeren.com/", IsWrapped:=true)>  _
Public Class buildEnvelope11Request
    
    '''<remarks/>
    <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://service.cloud.qualeren.com/", Order:=0),  _
     System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
    Public credantial As credential
    
    '''<remarks/>
    <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://service.cloud.qualeren.com/", Order:=1),  _
     System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
    Public alg As Integer
    
    '''<remarks/>
    <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://service.cloud.qualeren.com/", Order:=2),  _
     System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
    Public envelope As Integer
    
    '''<remarks/>
    <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://service.cloud.qualeren.com/", Order:=3),  _
     System.Xml.Serialization.XmlElementAttribute("eb", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
    Public eb() As envelopeBuilder
    
    '''<remarks/>
    Public Sub New()
        ' Members keep their defaults until set: credantial and eb stay Nothing, and alg and
        ' envelope stay 0. Those zeros are still written into the body, because Integer elements
        ' are always serialized.
        MyBase.New
    End Sub
End Class

''' <summary>
''' Wrapped reply whose buildEnvelope11Response body element holds a single return element, which is
''' deserialized into an envelopeResp.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
 System.ServiceModel.MessageContractAttribute(WrapperName:="buildEnvelope11Response", WrapperNamespace:="http://service.cloud.qualeren.com/", IsWrapped:=true)>  _
Public Class buildEnvelope11Response
    
    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified),  _
     System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://service.cloud.qualeren.com/", Order:=0)>  _
    Public [return] As envelopeResp
    
    '''<remarks/>
    Public Sub New()
        MyBase.New
    End Sub
    
    '''<remarks/>
    Public Sub New(ByVal [return] As envelopeResp)
        ' Me is needed to reach the field, because the parameter shares the escaped keyword name
        ' [return].
        MyBase.New
        Me.[return] = [return]
    End Sub
End Class

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.18408"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://service.cloud.qualeren.com/")>  _
Public Class saBuilderLegacy
    Inherits Object
    Implements System.ComponentModel.INotifyPropertyChanged
    
    ''' <summary>
    ''' Input for createSA11, sent as saInfo. Elements are written in the order alg, certId, env,
    ''' now, origHash, process, following Order 0 to 5. alg, env, now and process always appear, as
    ''' 0 or False when unset, while a Nothing certId or origHash is left out.
    ''' </summary>
    Private algField As Integer
    
    Private certIdField As String
    
    Private envField As Integer
    
    Private nowField As Long
    
    Private origHashField As String
    
    Private processField As Boolean
    
    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=0)>  _
    Public Property alg() As Integer
        Get
            Return Me.algField
        End Get
        Set
            ' Same store-then-notify pattern as the other data classes. It fires even when the new
            ' value equals the old one.
            Me.algField = value
            Me.RaisePropertyChanged("alg")
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=1)>  _
    Public Property certId() As String
        Get
            Return Me.certIdField
        End Get
        Set
            Me.certIdField = value
            Me.RaisePropertyChanged("certId")
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=2)>  _
    Public Property env() As Integer
        Get
            Return Me.envField
        End Get
        Set
            Me.envField = value
            Me.RaisePropertyChanged("env")
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=3)>  _
    Public Property now() As Long
        Get
            Return Me.nowField
        End Get
        Set
            Me.nowField = value
            Me.RaisePropertyChanged("now")
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=4)>  _
    Public Property origHash() As String
        Get
            Return Me.origHashField
        End Get
        Set
            Me.origHashField = value
            Me.RaisePropertyChanged("origHash")
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=5)>  _
    Public Property process() As Boolean
        Get
            Return Me.processField
        End Get
        Set
            Me.processField = value
            Me.RaisePropertyChanged("process")
        End Set
    End Property
    
    Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
    
    ''' <summary>
    ''' Listeners receive exactly the literal names alg, certId, env, now, origHash and process, one
    ''' for each setter.
    ''' </summary>
    Protected Sub RaisePropertyChanged(ByVal propertyName As String)
        RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
    End Sub
End Class

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
 System.ServiceModel.MessageContractAttribute(WrapperName:="createSA11", WrapperNamespace:="http://service.cloud.qualeren.com/", IsWrapped:=true)>  _
Public Class createSA11Request
    
    '''<remarks/>
    <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://service.cloud.qualeren.com/", Order:=0),  _
     System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
    Public credantial As credential
    
    '''<remarks/>
    <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://service.cloud.qualeren.com/", Order:=1),  _
     System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
    Public saInfo As saBuilderLegacy
    
    '''<remarks/>
    Public Sub New()
        ' credantial and saInfo start as Nothing. The client's convenience createSA11 overloads
        ' set both from their arguments before sending.
        MyBase.New
    End Sub
End Class

''' <summary>
''' Wrapped reply whose only body member, return, is a plain string. The synchronous convenience
''' createSA11 overload hands that string straight back to its caller.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
 System.ServiceModel.MessageContractAttribute(WrapperName:="createSA11Response", WrapperNamespace:="http://service.cloud.qualeren.com/", IsWrapped:=true)>  _
Public Class createSA11Response
    
    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified),  _
     System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://service.cloud.qualeren.com/", Order:=0)>  _
    Public [return] As String
    
    '''<remarks/>
    Public Sub New()
        MyBase.New
    End Sub
    
    '''<remarks/>
    Public Sub New(ByVal [return] As String)
        ' As in buildEnvelope11Response, Me separates the field from the parameter of the same
        ' escaped name.
        MyBase.New
        Me.[return] = [return]
    End Sub
End Class

'''<remarks/>
<System.ServiceModel.ServiceContractAttribute([Namespace]:="http://service.cloud.qualeren.com/", ConfigurationName:="ServiceReference1.Sign11Srv"),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")>  _
Public Interface Sign11Srv
    
    '''<remarks/>
    <System.ServiceModel.OperationContractAttribute(Action:="", ReplyAction:="*"),  _
     System.ServiceModel.FaultContractAttribute(GetType(WSException), Action:="", Name:="WSException"),  _
     System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
    Function buildEnvelope11(ByVal request As buildEnvelope11Request) As <System.ServiceModel.MessageParameterAttribute(Name:="return")> buildEnvelope11Response
    
    '''<remarks/>
    <System.ServiceModel.OperationContractAttribute(Action:="", ReplyAction:="*")>  _
    Function buildEnvelope11Async(ByVal request As buildEnvelope11Request) As System.Threading.Tasks.Task(Of buildEnvelope11Response)
    
    '''<remarks/>
    <System.ServiceModel.OperationContractAttribute(Action:="", ReplyAction:="*"),  _
     System.ServiceModel.FaultContractAttribute(GetType(WSException), Action:="", Name:="WSException"),  _
     System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
    Function createSA11(ByVal request As createSA11Request) As <System.ServiceModel.MessageParameterAttribute(Name:="return")> createSA11Response
    
    '''<remarks/>
    <System.ServiceModel.OperationContractAttribute(Action:="", ReplyAction:="*")>  _
    Function createSA11Async(ByVal request As createSA11Request) As System.Threading.Tasks.Task(Of createSA11Response)
End Interface

'''<remarks/>
<System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")>  _
Public Class Sign11SrvClient
    Inherits System.ServiceModel.ClientBase(Of renbevik.ServiceReference1.Sign11Srv)
    Implements renbevik.ServiceReference1.Sign11Srv
    
    '''<remarks/>
    Public Sub New()
        ' Relies on ClientBase to take binding and address from application configuration, matched
        ' by the contract's configuration name ServiceReference1.Sign11Srv.
        MyBase.New
    End Sub
    
#If NETFRAMEWORK Then
    '''<remarks/>
    Public Sub New(ByVal endpointConfigurationName As String)
        ' These three overloads select a named endpoint from application configuration and are
        ' compiled only when NETFRAMEWORK is defined. Other builds have only the parameterless and
        ' binding-based constructors.
        MyBase.New(endpointConfigurationName)
    End Sub
    
    '''<remarks/>
    Public Sub New(ByVal endpointConfigurationName As String, ByVal remoteAddress As String)
        ' remoteAddress replaces the address of the named endpoint, while its binding and other
        ' settings still come from configuration.
        MyBase.New(endpointConfigurationName, remoteAddress)
    End Sub
    
    '''<remarks/>
    Public Sub New(ByVal endpointConfigurationName As String, ByVal remoteAddress As System.ServiceModel.EndpointAddress)
        MyBase.New(endpointConfigurationName, remoteAddress)
    End Sub
#End If
    
    '''<remarks/>
    Public Sub New(ByVal binding As System.ServiceModel.Channels.Binding, ByVal remoteAddress As System.ServiceModel.EndpointAddress)
        ' Builds the client entirely from code, with no configuration lookup for either the
        ' binding or the address.
        MyBase.New(binding, remoteAddress)
    End Sub
    
    ''' <summary>
    ''' Interface implementation that the convenience overloads call into. It passes the request
    ''' message to the channel unchanged and blocks until the reply arrives or the channel throws. A
    ''' declared WSException fault surfaces as FaultException(Of WSException).
    ''' </summary>
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Function buildEnvelope11(ByVal request As renbevik.ServiceReference1.buildEnvelope11Request) As renbevik.ServiceReference1.buildEnvelope11Response Implements renbevik.ServiceReference1.Sign11Srv.buildEnvelope11
        Return MyBase.Channel.buildEnvelope11(request)
    End Function
    
    '''<remarks/>
    Public Function buildEnvelope11(ByVal credantial As credential, ByVal alg As Integer, ByVal envelope As Integer, ByVal eb() As envelopeBuilder) As envelopeResp
        ' Packs the four arguments into one message, which goes out in the body order credantial,
        ' alg, envelope, eb; each eb entry becomes its own eb element.
        Dim inValue As buildEnvelope11Request = New buildEnvelope11Request
        inValue.credantial = credantial
        inValue.alg = alg
        inValue.envelope = envelope
        inValue.eb = eb
        ' Casting Me to Sign11Srv selects the interface implementation that takes the request
        ' message, rather than this overload of the same name.
        Dim retVal As buildEnvelope11Response = CType(Me,Sign11Srv).buildEnvelope11(inValue)
        ' Returns only the envelopeResp and drops the response wrapper.
        Return retVal.return
    End Function
    
    ''' <summary>
    ''' Returns the channel's task directly without awaiting it. This contract member carries only
    ''' OperationContract, without the FaultContract and XmlSerializerFormat attributes that its
    ''' synchronous counterpart has.
    ''' </summary>
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Function buildEnvelope11Async(ByVal request As renbevik.ServiceReference1.buildEnvelope11Request) As System.Threading.Tasks.Task(Of renbevik.ServiceReference1.buildEnvelope11Response) Implements renbevik.ServiceReference1.Sign11Srv.buildEnvelope11Async
        Return MyBase.Channel.buildEnvelope11Async(request)
    End Function
    
    '''<remarks/>
    Public Function buildEnvelope11Async(ByVal credantial As credential, ByVal alg As Integer, ByVal envelope As Integer, ByVal eb() As envelopeBuilder) As System.Threading.Tasks.Task(Of buildEnvelope11Response)
        ' Builds the same request as the synchronous overload. It returns the task for the whole
        ' buildEnvelope11Response, so the caller reads return from the awaited result itself.
        Dim inValue As buildEnvelope11Request = New buildEnvelope11Request
        inValue.credantial = credantial
        inValue.alg = alg
        inValue.envelope = envelope
        inValue.eb = eb
        Return CType(Me,Sign11Srv).buildEnvelope11Async(inValue)
    End Function
    
    ''' <summary>
    ''' Synchronous createSA11 sent straight to the channel, with the same blocking and fault
    ''' behaviour as buildEnvelope11.
    ''' </summary>
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Function createSA11(ByVal request As renbevik.ServiceReference1.createSA11Request) As renbevik.ServiceReference1.createSA11Response Implements renbevik.ServiceReference1.Sign11Srv.createSA11
        Return MyBase.Channel.createSA11(request)
    End Function
    
    '''<remarks/>
    Public Function createSA11(ByVal credantial As credential, ByVal saInfo As saBuilderLegacy) As String
        ' Packs the credential and the saBuilderLegacy into one message, in body order credantial
        ' then saInfo.
        Dim inValue As createSA11Request = New createSA11Request
        inValue.credantial = credantial
        inValue.saInfo = saInfo
        ' The cast routes the call through the interface implementation, which sends the message
        ' and waits for the reply.
        Dim retVal As createSA11Response = CType(Me,Sign11Srv).createSA11(inValue)
        ' Unwraps the reply to the bare string held in its return element.
        Return retVal.return
    End Function
    
    ''' <summary>
    ''' Async counterpart that returns the channel's task unawaited. Like buildEnvelope11Async, its
    ''' contract member declares no FaultContract.
    ''' </summary>
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Function createSA11Async(ByVal request As renbevik.ServiceReference1.createSA11Request) As System.Threading.Tasks.Task(Of renbevik.ServiceReference1.createSA11Response) Implements renbevik.ServiceReference1.Sign11Srv.createSA11Async
        Return MyBase.Channel.createSA11Async(request)
    End Function
    
    '''<remarks/>
    Public Function createSA11Async(ByVal credantial As credential, ByVal saInfo As saBuilderLegacy) As System.Threading.Tasks.Task(Of createSA11Response)
        ' Same packing as the synchronous overload, but the caller receives the task for the full
        ' createSA11Response and must read return after awaiting it.
        Dim inValue As createSA11Request = New createSA11Request
        inValue.credantial = credantial
        inValue.saInfo = saInfo
        Return CType(Me,Sign11Srv).createSA11Async(inValue)
    End Function
End Class
