Option Strict On
Option Explicit On

Namespace ServiceReference1
    
    ''' <summary>
    ''' Service contract for the EU VIES VAT-number check, with an exact lookup and an approximate
    ''' lookup.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ServiceModel.ServiceContractAttribute([Namespace]:="urn:ec.europa.eu:taxud:vies:services:checkVat", ConfigurationName:="ServiceReference1.checkVatPortType")>  _
    Public Interface checkVatPortType
        
        ''' <summary>
        ''' An empty Action sends no specific SOAP action, and a ReplyAction of "*" accepts a reply
        ''' carrying any action.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="", ReplyAction:="*")>  _
        Function checkVat(ByVal request As VATFiler.ServiceReference1.checkVatRequest) As VATFiler.ServiceReference1.checkVatResponse
        
        ''' <summary>
        ''' checkVatApprox sends the trader's own details and the requester's VAT identity, and its
        ''' response carries one matchCode per compared trader field plus a requestIdentifier, which
        ''' the exact checkVat reply does not have.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="", ReplyAction:="*")>  _
        Function checkVatApprox(ByVal request As VATFiler.ServiceReference1.checkVatApproxRequest) As VATFiler.ServiceReference1.checkVatApproxResponse
    End Interface
    
    ''' <summary>
    ''' Wire values and enum numbers differ: "1" maps to _1, whose integer value is 0. Compare by
    ''' member, not by number.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="matchCode", [Namespace]:="urn:ec.europa.eu:taxud:vies:services:checkVat:types")>  _
    Public Enum matchCode As Integer
        
        <System.Runtime.Serialization.EnumMemberAttribute(Value:="1")>  _
        _1 = 0
        
        <System.Runtime.Serialization.EnumMemberAttribute(Value:="2")>  _
        _2 = 1
        
        <System.Runtime.Serialization.EnumMemberAttribute(Value:="3")>  _
        _3 = 2
    End Enum
    
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="checkVat", WrapperNamespace:="urn:ec.europa.eu:taxud:vies:services:checkVat:types", IsWrapped:=true)>  _
    Partial Public Class checkVatRequest
        
        ''' <summary>
        ''' IsWrapped puts every body member inside a single wrapper element, and the Order values
        ''' set their sequence there, so changing an Order value changes the element order on the
        ''' wire.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="urn:ec.europa.eu:taxud:vies:services:checkVat:types", Order:=0)>  _
        Public countryCode As String
        
        ''' <summary>
        ''' The country code and the VAT number travel as two separate elements, so callers pass
        ''' them split into two fields.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="urn:ec.europa.eu:taxud:vies:services:checkVat:types", Order:=1)>  _
        Public vatNumber As String
    End Class
    
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="checkVatResponse", WrapperNamespace:="urn:ec.europa.eu:taxud:vies:services:checkVat:types", IsWrapped:=true)>  _
    Partial Public Class checkVatResponse
        
        ''' <summary>
        ''' These two members are read from the reply message, not copied from the request object,
        ''' so the values a caller sees here come from the service.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="urn:ec.europa.eu:taxud:vies:services:checkVat:types", Order:=0)>  _
        Public countryCode As String
        
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="urn:ec.europa.eu:taxud:vies:services:checkVat:types", Order:=1)>  _
        Public vatNumber As String
        
        ''' <summary>
        ''' requestDate and valid are value types, so unlike the String members they can never be
        ''' Nothing; a Boolean holding False cannot, by its type alone, be told apart from one that
        ''' was never filled.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="urn:ec.europa.eu:taxud:vies:services:checkVat:types", Order:=2)>  _
        Public requestDate As Date
        
        ''' <summary>
        ''' Check this flag before relying on the name and address members that follow.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="urn:ec.europa.eu:taxud:vies:services:checkVat:types", Order:=3)>  _
        Public valid As Boolean
        
        ''' <summary>
        ''' As a String, name may be Nothing, so guard it before calling string methods on it.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="urn:ec.europa.eu:taxud:vies:services:checkVat:types", Order:=4)>  _
        Public name As String
        
        ''' <summary>
        ''' address arrives as one String at Order 5, unlike the approximate reply, which also
        ''' splits the address into street, postcode and city.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="urn:ec.europa.eu:taxud:vies:services:checkVat:types", Order:=5)>  _
        Public address As String
    End Class
    
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="checkVatApprox", WrapperNamespace:="urn:ec.europa.eu:taxud:vies:services:checkVat:types", IsWrapped:=true)>  _
    Partial Public Class checkVatApproxRequest
        
        ''' <summary>
        ''' The approximate request repeats the exact request's first two members at Order 0 and 1,
        ''' then adds the trader and requester members.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="urn:ec.europa.eu:taxud:vies:services:checkVat:types", Order:=0)>  _
        Public countryCode As String
        
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="urn:ec.europa.eu:taxud:vies:services:checkVat:types", Order:=1)>  _
        Public vatNumber As String
        
        ''' <summary>
        ''' Orders 2 through 6 hold the trader details that the approximate reply scores one by one
        ''' in its matchCode members.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="urn:ec.europa.eu:taxud:vies:services:checkVat:types", Order:=2)>  _
        Public traderName As String
        
        ''' <summary>
        ''' The company type is sent as free text, like the other trader members.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="urn:ec.europa.eu:taxud:vies:services:checkVat:types", Order:=3)>  _
        Public traderCompanyType As String
        
        ''' <summary>
        ''' Street, postcode and city go as three separate members, each scored separately in the
        ''' reply.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="urn:ec.europa.eu:taxud:vies:services:checkVat:types", Order:=4)>  _
        Public traderStreet As String
        
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="urn:ec.europa.eu:taxud:vies:services:checkVat:types", Order:=5)>  _
        Public traderPostcode As String
        
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="urn:ec.europa.eu:taxud:vies:services:checkVat:types", Order:=6)>  _
        Public traderCity As String
        
        ''' <summary>
        ''' The requester's country code and VAT number come after the trader members, at Order 7
        ''' and 8, and identify the party making the check rather than the trader being checked.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="urn:ec.europa.eu:taxud:vies:services:checkVat:types", Order:=7)>  _
        Public requesterCountryCode As String
        
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="urn:ec.europa.eu:taxud:vies:services:checkVat:types", Order:=8)>  _
        Public requesterVatNumber As String
    End Class
    
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="checkVatApproxResponse", WrapperNamespace:="urn:ec.europa.eu:taxud:vies:services:checkVat:types", IsWrapped:=true)>  _
    Partial Public Class checkVatApproxResponse
        
        ''' <summary>
        ''' The reply's member order differs from the request's: requestDate and valid are placed at
        ''' Order 2 and 3, ahead of the trader members.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="urn:ec.europa.eu:taxud:vies:services:checkVat:types", Order:=0)>  _
        Public countryCode As String
        
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="urn:ec.europa.eu:taxud:vies:services:checkVat:types", Order:=1)>  _
        Public vatNumber As String
        
        ''' <summary>
        ''' This is a value type like valid below, so it is never Nothing.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="urn:ec.europa.eu:taxud:vies:services:checkVat:types", Order:=2)>  _
        Public requestDate As Date
        
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="urn:ec.europa.eu:taxud:vies:services:checkVat:types", Order:=3)>  _
        Public valid As Boolean
        
        ''' <summary>
        ''' These trader members hold what the reply returns, which need not equal what was sent in
        ''' the request.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="urn:ec.europa.eu:taxud:vies:services:checkVat:types", Order:=4)>  _
        Public traderName As String
        
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="urn:ec.europa.eu:taxud:vies:services:checkVat:types", Order:=5)>  _
        Public traderCompanyType As String
        
        ''' <summary>
        ''' traderAddress at Order 6 is a single combined String, and street, postcode and city also
        ''' arrive separately at Order 7 to 9.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="urn:ec.europa.eu:taxud:vies:services:checkVat:types", Order:=6)>  _
        Public traderAddress As String
        
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="urn:ec.europa.eu:taxud:vies:services:checkVat:types", Order:=7)>  _
        Public traderStreet As String
        
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="urn:ec.europa.eu:taxud:vies:services:checkVat:types", Order:=8)>  _
        Public traderPostcode As String
        
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="urn:ec.europa.eu:taxud:vies:services:checkVat:types", Order:=9)>  _
        Public traderCity As String
        
        ''' <summary>
        ''' Orders 10 to 14 give one matchCode per trader member. A field never assigned holds
        ''' integer 0, which is _1, so an untouched member reads the same as a wire value of "1".
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="urn:ec.europa.eu:taxud:vies:services:checkVat:types", Order:=10)>  _
        Public traderNameMatch As VATFiler.ServiceReference1.matchCode
        
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="urn:ec.europa.eu:taxud:vies:services:checkVat:types", Order:=11)>  _
        Public traderCompanyTypeMatch As VATFiler.ServiceReference1.matchCode
        
        ''' <summary>
        ''' The street, postcode and city match codes line up with the street, postcode and city
        ''' members at Order 7 to 9.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="urn:ec.europa.eu:taxud:vies:services:checkVat:types", Order:=12)>  _
        Public traderStreetMatch As VATFiler.ServiceReference1.matchCode
        
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="urn:ec.europa.eu:taxud:vies:services:checkVat:types", Order:=13)>  _
        Public traderPostcodeMatch As VATFiler.ServiceReference1.matchCode
        
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="urn:ec.europa.eu:taxud:vies:services:checkVat:types", Order:=14)>  _
        Public traderCityMatch As VATFiler.ServiceReference1.matchCode
        
        ''' <summary>
        ''' requestIdentifier is the last member, at Order 15, and is a String that may be Nothing.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="urn:ec.europa.eu:taxud:vies:services:checkVat:types", Order:=15)>  _
        Public requestIdentifier As String
    End Class
    
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")>  _
    Partial Public Class checkVatPortTypeClient
        Inherits System.ServiceModel.ClientBase(Of VATFiler.ServiceReference1.checkVatPortType)
        Implements VATFiler.ServiceReference1.checkVatPortType
        
        ''' <summary>
        ''' Uses the client endpoint named "checkVatPort" in the application configuration;
        ''' ClientBase throws at construction if no such endpoint is configured.
        ''' </summary>
        Public Sub New()
            MyBase.New("checkVatPort")
        End Sub
        
        ''' <summary>
        ''' Picks a different configured endpoint by name, taking its binding and address from that
        ''' entry.
        ''' </summary>
        Public Sub New(ByVal endpointConfigurationName As String)
            MyBase.New(endpointConfigurationName)
        End Sub
        
        ''' <summary>
        ''' Keeps the named endpoint's binding but replaces its configured address with the given
        ''' URI string.
        ''' </summary>
        Public Sub New(ByVal endpointConfigurationName As String, ByVal remoteAddress As String)
            MyBase.New(endpointConfigurationName, remoteAddress)
        End Sub
        
        ''' <summary>
        ''' Same as the string overload, but the address is given as an EndpointAddress object.
        ''' </summary>
        Public Sub New(ByVal endpointConfigurationName As String, ByVal remoteAddress As System.ServiceModel.EndpointAddress)
            MyBase.New(endpointConfigurationName, remoteAddress)
        End Sub
        
        ''' <summary>
        ''' Builds the client entirely in code from a binding and an address, so no configuration
        ''' entry is read.
        ''' </summary>
        Public Sub New(ByVal binding As System.ServiceModel.Channels.Binding, ByVal remoteAddress As System.ServiceModel.EndpointAddress)
            MyBase.New(binding, remoteAddress)
        End Sub
        
        ''' <summary>
        ''' Forwards to the channel ClientBase creates, which opens on first use. Service faults and
        ''' transport errors surface as exceptions from this call. A client whose channel has
        ''' faulted cannot be reused and should be aborted rather than closed.
        ''' </summary>
        Public Function checkVat(ByVal request As VATFiler.ServiceReference1.checkVatRequest) As VATFiler.ServiceReference1.checkVatResponse Implements VATFiler.ServiceReference1.checkVatPortType.checkVat
            Return MyBase.Channel.checkVat(request)
        End Function
        
        ''' <summary>
        ''' Follows the same path as checkVat through the shared channel, so the two operations
        ''' share one connection state on a given client instance.
        ''' </summary>
        Public Function checkVatApprox(ByVal request As VATFiler.ServiceReference1.checkVatApproxRequest) As VATFiler.ServiceReference1.checkVatApproxResponse Implements VATFiler.ServiceReference1.checkVatPortType.checkVatApprox
            Return MyBase.Channel.checkVatApprox(request)
        End Function
    End Class
    
End Namespace
