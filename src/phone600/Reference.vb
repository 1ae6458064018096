' Defines the objects that XmlSerializer uses to read and write a SOAP web service's RPC-encoded
' messages, plus a client call and the result wrappers for asynchronous calls. AnyInfo is the root
' record. It holds arrays of RegInfo, CallInfo, FormInfo, Info and CCInfo, and those nest arrays
' of No, Info and DiversionInfo. Phone sends requests through the base SoapHttpClientProtocol.
' Each completed-event argument class keeps the call's reply as an Object array and unboxes one
' slot per property, and PollCompletedEventArgs is where an AnyInfo tree reaches callers. Option
' Strict Off lets those CType calls on Object go through the Visual Basic runtime conversions.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace phone600
    
    ''' <summary>
    ''' Root record holding one array per kind of entry, and the type that
    ''' PollCompletedEventArgs.Result returns. SoapTypeAttribute ties the encoded type name and the
    ''' service namespace to this class so the serializer maps incoming XML onto it. A member that
    ''' the message omits stays at its default of Nothing, so test each array for Nothing as well as
    ''' for zero Length before looping.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.SoapTypeAttribute([Namespace]:="http://innovaphone.com/phone")>  _
    Public Class AnyInfo
        
        ''' <summary>
        ''' These five backing arrays are never created by the class itself, so each stays Nothing
        ''' until a setter or the deserializer assigns it.
        ''' </summary>
        Private regField() As RegInfo
        
        Private callField() As CallInfo
        
        Private formField() As FormInfo
        
        Private infoField() As Info
        
        Private ccField() As CCInfo
        
        '''<remarks/>
        Public Property reg() As RegInfo()
            Get
                ' The getter hands out the stored array itself, not a copy, so editing its
                ' elements edits this object. The other array properties in this file work the
                ' same way.
                Return Me.regField
            End Get
            Set
                ' Keeps the caller's array reference rather than copying it, so changes the caller
                ' later makes to that array show through here.
                Me.regField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property [call]() As CallInfo()
            Get
                ' The square brackets only escape the Visual Basic keyword Call. The member name,
                ' and therefore the element name the serializer reads and writes, is plain call.
                Return Me.callField
            End Get
            Set
                Me.callField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property form() As FormInfo()
            Get
                Return Me.formField
            End Get
            Set
                Me.formField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property info() As Info()
            Get
                Return Me.infoField
            End Get
            Set
                Me.infoField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property cc() As CCInfo()
            Get
                Return Me.ccField
            End Get
            Set
                Me.ccField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' One entry of AnyInfo.reg, mixing scalar fields with nested arrays of No, Info and
    ''' DiversionInfo. It has no Specified flags, so handle, active and sig are always written. A
    ''' missing element reads back as 0 or False, which cannot be told apart from a real 0 or False.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.SoapTypeAttribute([Namespace]:="http://innovaphone.com/phone")>  _
    Public Class RegInfo
        
        ''' <summary>
        ''' Defaults to 0 both for a new object and for a message that lacks the element.
        ''' </summary>
        Private handleField As Integer
        
        Private activeField As Boolean
        
        Private sigField As Integer
        
        ''' <summary>
        ''' state is a String here but an Integer in CallInfo, so code that moves a state between
        ''' the two types must convert it explicitly.
        ''' </summary>
        Private stateField As String
        
        ''' <summary>
        ''' gk_addr, gk_id and prot are plain strings with no format check. The serializer keeps the
        ''' underscores in their element names, and each is Nothing when its element is absent.
        ''' </summary>
        Private gk_addrField As String
        
        Private gk_idField As String
        
        Private protField As String
        
        ''' <summary>
        ''' No declares no members, so deserializing this array keeps only how many entries arrived,
        ''' not what they contained.
        ''' </summary>
        Private noField() As No
        
        Private infoField() As Info
        
        ''' <summary>
        ''' Starts as Nothing and stays so when the registration carries no diversion entries.
        ''' </summary>
        Private diversionField() As DiversionInfo
        
        '''<remarks/>
        Public Property handle() As Integer
            Get
                Return Me.handleField
            End Get
            Set
                Me.handleField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property active() As Boolean
            Get
                Return Me.activeField
            End Get
            Set
                Me.activeField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property sig() As Integer
            Get
                Return Me.sigField
            End Get
            Set
                Me.sigField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property state() As String
            Get
                Return Me.stateField
            End Get
            Set
                Me.stateField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property gk_addr() As String
            Get
                Return Me.gk_addrField
            End Get
            Set
                Me.gk_addrField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property gk_id() As String
            Get
                Return Me.gk_idField
            End Get
            Set
                Me.gk_idField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property prot() As String
            Get
                Return Me.protField
            End Get
            Set
                Me.protField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property no() As No()
            Get
                Return Me.noField
            End Get
            Set
                Me.noField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property info() As Info()
            Get
                Return Me.infoField
            End Get
            Set
                Me.infoField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property diversion() As DiversionInfo()
            Get
                Return Me.diversionField
            End Get
            Set
                Me.diversionField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' One entry of AnyInfo.cc. It shares handle, active, reg, msg, no and info with CallInfo but
    ''' has none of CallInfo's optional flags, so every scalar here is always serialized and an
    ''' absent one reads as 0 or False.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.SoapTypeAttribute([Namespace]:="http://innovaphone.com/phone")>  _
    Public Class CCInfo
        
        Private handleField As Integer
        
        Private activeField As Boolean
        
        ''' <summary>
        ''' An Integer like CallInfo.reg. A value of 0 is also what a missing element produces, so 0
        ''' cannot be taken as proof that the element was sent.
        ''' </summary>
        Private regField As Integer
        
        ''' <summary>
        ''' Nothing when the element is missing, while an empty element gives an empty string.
        ''' </summary>
        Private msgField As String
        
        Private noField() As No
        
        Private infoField() As Info
        
        '''<remarks/>
        Public Property handle() As Integer
            Get
                Return Me.handleField
            End Get
            Set
                Me.handleField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property active() As Boolean
            Get
                Return Me.activeField
            End Get
            Set
                Me.activeField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property reg() As Integer
            Get
                Return Me.regField
            End Get
            Set
                Me.regField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property msg() As String
            Get
                Return Me.msgField
            End Get
            Set
                Me.msgField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property no() As No()
            Get
                Return Me.noField
            End Get
            Set
                Me.noField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property info() As Info()
            Get
                Return Me.infoField
            End Get
            Set
                Me.infoField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' A generic entry made of a type name and two value slots, vali for an integer and vals for a
    ''' string. Nothing in the class ties a given type to one slot, so a reader must decide which
    ''' slot to use.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.SoapTypeAttribute([Namespace]:="http://innovaphone.com/phone")>  _
    Public Class Info
        
        Private typeField As String
        
        ''' <summary>
        ''' vali falls back to 0 and vals to Nothing when their elements are missing. An entry that
        ''' carries only vals therefore still reports vali as 0.
        ''' </summary>
        Private valiField As Integer
        
        Private valsField As String
        
        '''<remarks/>
        Public Property type() As String
            Get
                Return Me.typeField
            End Get
            Set
                Me.typeField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property vali() As Integer
            Get
                Return Me.valiField
            End Get
            Set
                Me.valiField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property vals() As String
            Get
                Return Me.valsField
            End Get
            Set
                Me.valsField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' One entry of AnyInfo.form: an integer handle plus the event and val strings, with all three
    ''' members always serialized.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.SoapTypeAttribute([Namespace]:="http://innovaphone.com/phone")>  _
    Public Class FormInfo
        
        Private handleField As Integer
        
        Private eventField As String
        
        Private valField As String
        
        '''<remarks/>
        Public Property handle() As Integer
            Get
                Return Me.handleField
            End Get
            Set
                Me.handleField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property [event]() As String
            Get
                ' The brackets on the property name escape the Visual Basic keyword Event. The
                ' serialized element name is plain event.
                Return Me.eventField
            End Get
            Set
                Me.eventField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property val() As String
            Get
                Return Me.valField
            End Get
            Set
                Me.valField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' One entry of AnyInfo.call. Its optional value members follow the XmlSerializer Specified
    ''' convention: a Boolean property named after the member plus Specified decides whether that
    ''' member is written, and it is set to True when the element is read. handle, active, reg, sig
    ''' and state have no such partner and are always present.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.SoapTypeAttribute([Namespace]:="http://innovaphone.com/phone")>  _
    Public Class CallInfo
        
        ''' <summary>
        ''' handle is an Integer with no Specified partner, so it is always written and reads 0 when
        ''' missing.
        ''' </summary>
        Private handleField As Integer
        
        Private callidField As Integer
        
        ''' <summary>
        ''' Pairs with callidField. It holds False until a caller or the deserializer marks the
        ''' call-id value as present.
        ''' </summary>
        Private callidFieldSpecified As Boolean
        
        Private activeField As Boolean
        
        Private regField As Integer
        
        Private sigField As Integer
        
        ''' <summary>
        ''' state is an Integer here, unlike the String state in RegInfo.
        ''' </summary>
        Private stateField As Integer
        
        Private noField() As No
        
        Private msgField As String
        
        Private infoField() As Info
        
        ''' <summary>
        ''' cause and fty are strings, so there is no Specified flag. A missing element simply
        ''' leaves them Nothing.
        ''' </summary>
        Private causeField As String
        
        ''' <summary>
        ''' connected, transferring, transferred, diverted and waiting each have a Specified partner
        ''' below. Reading one of them without its partner cannot tell False from absent.
        ''' </summary>
        Private connectedField As Boolean
        
        Private connectedFieldSpecified As Boolean
        
        Private transferringField As Boolean
        
        Private transferringFieldSpecified As Boolean
        
        Private transferredField As Boolean
        
        Private transferredFieldSpecified As Boolean
        
        Private divertedField As Boolean
        
        Private divertedFieldSpecified As Boolean
        
        Private waitingField As Boolean
        
        Private waitingFieldSpecified As Boolean
        
        Private ftyField As String
        
        '''<remarks/>
        Public Property handle() As Integer
            Get
                Return Me.handleField
            End Get
            Set
                Me.handleField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.SoapElementAttribute("call-id")>  _
        Public Property callid() As Integer
            Get
                ' SoapElementAttribute renames the element to call-id, a name that cannot be a
                ' Visual Basic identifier, so the property is named callid and the attribute
                ' restores the hyphen.
                Return Me.callidField
            End Get
            Set
                Me.callidField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.SoapIgnoreAttribute()>  _
        Public Property callidSpecified() As Boolean
            Get
                ' SoapIgnoreAttribute keeps this flag out of the XML itself. For example, to send
                ' call id 7, set callid to 7 and callidSpecified to True. If the flag is left
                ' False, no call-id element is written and the peer gets no value.
                Return Me.callidFieldSpecified
            End Get
            Set
                Me.callidFieldSpecified = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property active() As Boolean
            Get
                Return Me.activeField
            End Get
            Set
                Me.activeField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property reg() As Integer
            Get
                Return Me.regField
            End Get
            Set
                Me.regField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property sig() As Integer
            Get
                Return Me.sigField
            End Get
            Set
                Me.sigField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property state() As Integer
            Get
                Return Me.stateField
            End Get
            Set
                Me.stateField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property no() As No()
            Get
                Return Me.noField
            End Get
            Set
                Me.noField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property msg() As String
            Get
                Return Me.msgField
            End Get
            Set
                Me.msgField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property info() As Info()
            Get
                Return Me.infoField
            End Get
            Set
                Me.infoField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property cause() As String
            Get
                Return Me.causeField
            End Get
            Set
                Me.causeField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property connected() As Boolean
            Get
                ' A False read here may only mean the element was missing. Check
                ' connectedSpecified first.
                Return Me.connectedField
            End Get
            Set
                Me.connectedField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.SoapIgnoreAttribute()>  _
        Public Property connectedSpecified() As Boolean
            Get
                ' Setting connected alone does not set this flag. Both must be set to True before
                ' connected = True is serialized.
                Return Me.connectedFieldSpecified
            End Get
            Set
                Me.connectedFieldSpecified = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property transferring() As Boolean
            Get
                ' Like connected, this value only counts when transferringSpecified is True.
                Return Me.transferringField
            End Get
            Set
                Me.transferringField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.SoapIgnoreAttribute()>  _
        Public Property transferringSpecified() As Boolean
            Get
                Return Me.transferringFieldSpecified
            End Get
            Set
                Me.transferringFieldSpecified = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property transferred() As Boolean
            Get
                ' Like connected, this value only counts when transferredSpecified is True.
                Return Me.transferredField
            End Get
            Set
                Me.transferredField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.SoapIgnoreAttribute()>  _
        Public Property transferredSpecified() As Boolean
            Get
                Return Me.transferredFieldSpecified
            End Get
            Set
                Me.transferredFieldSpecified = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property diverted() As Boolean
            Get
                ' Like connected, this value only counts when divertedSpecified is True.
                Return Me.divertedField
            End Get
            Set
                Me.divertedField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.SoapIgnoreAttribute()>  _
        Public Property divertedSpecified() As Boolean
            Get
                Return Me.divertedFieldSpecified
            End Get
            Set
                Me.divertedFieldSpecified = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property waiting() As Boolean
            Get
                ' Like connected, this value only counts when waitingSpecified is True.
                Return Me.waitingField
            End Get
            Set
                Me.waitingField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.SoapIgnoreAttribute()>  _
        Public Property waitingSpecified() As Boolean
            Get
                Return Me.waitingFieldSpecified
            End Get
            Set
                Me.waitingFieldSpecified = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property fty() As String
            Get
                Return Me.ftyField
            End Get
            Set
                Me.ftyField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' One entry of RegInfo.diversion: three strings, type, h323 and e164, with no parsing or
    ''' validation. Each is Nothing when its element is absent.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.SoapTypeAttribute([Namespace]:="http://innovaphone.com/phone")>  _
    Public Class DiversionInfo
        
        Private typeField As String
        
        Private h323Field As String
        
        Private e164Field As String
        
        '''<remarks/>
        Public Property type() As String
            Get
                Return Me.typeField
            End Get
            Set
                Me.typeField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property h323() As String
            Get
                Return Me.h323Field
            End Get
            Set
                Me.h323Field = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property e164() As String
            Get
                Return Me.e164Field
            End Get
            Set
                Me.e164Field = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Declares no members, so the serializer maps it to an empty structure. Only the presence and
    ''' number of no entries carry over into the object graph.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.SoapTypeAttribute([Namespace]:="http://innovaphone.com/phone")>  _
    Public Class No
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="PhoneBinding", [Namespace]:="http://innovaphone.com/phone")>  _
    Public Class Phone
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("http://innovaphone.com/phone#End", RequestNamespace:="http://innovaphone.com/phone", ResponseNamespace:="http://innovaphone.com/phone")>  _
        Public Sub [End](ByVal session As Integer)
            ' Invoke serializes the single session argument as the RPC method End, using the
            ' action and namespaces from the attribute above. It posts the request synchronously
            ' to the client's Url and blocks until the reply arrives. A SOAP fault comes back as a
            ' thrown SoapException, and the returned array is dropped because End declares no
            ' result.
            Me.Invoke("End", New Object() {session})
        End Sub
    End Class
    
    ''' <summary>
    ''' Wraps the outcome of an asynchronous call. The base class keeps the error, the cancel flag
    ''' and the user state, and this class keeps the reply values.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class SimulateKeyCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Reply values in the order the service returns them. Slot 0 is the method's return value,
        ''' and any output parameters follow.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Friend, so only code in this assembly can build one. The base constructor stores the
        ''' exception and cancel flag that Result later checks.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As Integer
            Get
                ' RaiseExceptionIfNecessary throws InvalidOperationException if the call was
                ' cancelled, or a TargetInvocationException wrapping Error if it failed. Result
                ' therefore never reads results from a failed call.
                Me.RaiseExceptionIfNecessary
                ' Under Option Strict Off, CType from Object uses the runtime conversion. A
                ' Nothing slot becomes 0 and a numeric string such as "5" becomes 5, while
                ' anything non-numeric throws InvalidCastException.
                Return CType(Me.results(0),Integer)
            End Get
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class SwitchLoopCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Holds the reply values with the return value in slot 0, as in
        ''' SimulateKeyCompletedEventArgs.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As Integer
            Get
                ' Throws instead of returning when the call failed or was cancelled, so check
                ' Error and Cancelled first to avoid the exception.
                Me.RaiseExceptionIfNecessary
                ' Unboxes slot 0 to Integer, so a Nothing reply reads as 0.
                Return CType(Me.results(0),Integer)
            End Get
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class AdminCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        ''' <summary>
        ''' Keeps the results array by reference. Result reads it lazily on each access and does no
        ''' conversion up front.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As String
            Get
                Me.RaiseExceptionIfNecessary
                ' Converting to String leaves Nothing as Nothing, and a non-string value is turned
                ' into its string form by the runtime conversion.
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class InitializeCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        ''' <summary>
        ''' The results array must hold two slots here, because key reads the second one.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As Integer
            Get
                Me.RaiseExceptionIfNecessary
                ' Slot 0 is the return value, converted to Integer with Nothing becoming 0.
                Return CType(Me.results(0),Integer)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property key() As Integer
            Get
                Me.RaiseExceptionIfNecessary
                ' Slot 1 carries the output parameter key. An array of length 1 makes this line
                ' throw IndexOutOfRangeException.
                Return CType(Me.results(1),Integer)
            End Get
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class PollCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            ' The reply stored here is the deserialized AnyInfo tree, and it is returned unchanged
            ' on each access.
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As AnyInfo
            Get
                Me.RaiseExceptionIfNecessary
                ' A cast from Object to a class. Nothing passes through as Nothing, so an empty
                ' poll gives a null AnyInfo, and any other type throws InvalidCastException.
                Return CType(Me.results(0),AnyInfo)
            End Get
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class AddFormCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            ' Same storage as the other wrappers, with slot 0 as the Integer return value.
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As Integer
            Get
                Me.RaiseExceptionIfNecessary
                ' Reading Result after a failure rethrows through RaiseExceptionIfNecessary, and a
                ' Nothing slot reads as 0.
                Return CType(Me.results(0),Integer)
            End Get
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class AddScreenCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            ' Stores the reply for later reads by Result. The base class keeps the error and
            ' cancel state.
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As Integer
            Get
                Me.RaiseExceptionIfNecessary
                ' Converts slot 0 to Integer, so a Nothing reply reads as 0.
                Return CType(Me.results(0),Integer)
            End Get
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class AddCtrlCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            ' Keeps the reply array exactly as passed in.
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As Integer
            Get
                Me.RaiseExceptionIfNecessary
                ' Converts slot 0 to Integer after the error and cancel check, so a Nothing reply
                ' reads as 0.
                Return CType(Me.results(0),Integer)
            End Get
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class SigCallCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            ' Stores the reply array. Result checks for errors before it reads the array.
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As Integer
            Get
                Me.RaiseExceptionIfNecessary
                ' Converts slot 0 to Integer, so a Nothing reply reads as 0.
                Return CType(Me.results(0),Integer)
            End Get
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class UserPickupCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            ' Stores the reply array for Result to convert later.
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As Integer
            Get
                Me.RaiseExceptionIfNecessary
                ' Converts slot 0 to Integer, so a Nothing reply reads as 0.
                Return CType(Me.results(0),Integer)
            End Get
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class UserRedirectCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            ' The only wrapper here whose return value is a Boolean.
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As Boolean
            Get
                Me.RaiseExceptionIfNecessary
                ' The runtime conversion turns Nothing into False and a numeric value into True
                ' unless it is zero. A missing reply therefore reads as False.
                Return CType(Me.results(0),Boolean)
            End Get
        End Property
    End Class
    
End Namespace
