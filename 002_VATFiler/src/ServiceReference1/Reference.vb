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
    
End Namespace
