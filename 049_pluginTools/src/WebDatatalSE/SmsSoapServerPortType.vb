' Declares the client-side WCF contract for a SOAP service in the urn:smsservice namespace,
' covering customer accounts, sending SMS and querying their status, balance and refills, and
' fetching price list and licence text. Each operation appears twice: a blocking form and a
' Task-returning form whose name adds Async. WCF treats each such pair as one operation, so both
' forms send the same request. The blocking forms carry RPC/Encoded XmlSerializer settings, so
' each call becomes one wrapper element named after the operation, with one child per parameter.
' The interface holds no state; a channel factory or generated client built from it supplies the
' endpoint and makes the calls.
Option Strict On
Option Explicit On


Namespace WebDatatalSE
    
    ''' <summary>
    ''' ConfigurationName is the value an endpoint's contract attribute in the application
    ''' configuration must match to bind to this interface, so changing this string breaks existing
    ''' configuration even if the interface name stays. Namespace becomes the namespace of every RPC
    ''' wrapper element.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ServiceModel.ServiceContractAttribute(Namespace:="urn:smsservice", ConfigurationName:="WebDatatalSE.SmsSoapServerPortType")>  _
    Public Interface SmsSoapServerPortType
        
        ''' <summary>
        ''' Every operation sends the same SOAPAction, so calls can only be told apart by the
        ''' wrapper element named after the method, which makes method names part of the wire
        ''' format. ReplyAction "*" accepts a reply whatever action it carries. The integer data
        ''' type is xsd:integer, which has no size limit, so the serializer maps it to String and
        ''' callers parse it themselves; a reply of 3 arrives as the text "3".
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="urn:SmsSoapServerAction", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true, Style:=System.ServiceModel.OperationFormatStyle.Rpc, Use:=System.ServiceModel.OperationFormatUse.Encoded)>  _
        Function activateCustomer(ByVal customerId As String, ByVal password As String, ByVal activationCode As String) As <System.ServiceModel.MessageParameterAttribute(Name:="activateCustomerReturn"), System.Xml.Serialization.SoapElementAttribute(DataType:="integer")> String
        
        ''' <summary>
        ''' Task form of activateCustomer; it shares that method's name and action, and the awaited
        ''' string holds the same integer text as the blocking call.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="urn:SmsSoapServerAction", ReplyAction:="*")>  _
        Function activateCustomerAsync(ByVal customerId As String, ByVal password As String, ByVal activationCode As String) As <System.ServiceModel.MessageParameterAttribute(Name:="activateCustomerReturn"), System.Xml.Serialization.SoapElementAttribute(DataType:="integer")> System.Threading.Tasks.Task(Of String)
        
        ''' <summary>
        ''' Seventeen strings go out in declaration order, each as an element named after its
        ''' parameter, so renaming or reordering parameters changes the request the service
        ''' receives. The reply is typed Object because no schema type is declared for it; callers
        ''' must check the runtime type before casting.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="urn:SmsSoapServerAction", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true, Style:=System.ServiceModel.OperationFormatStyle.Rpc, Use:=System.ServiceModel.OperationFormatUse.Encoded)>  _
        Function addCustomer(ByVal companyName As String, ByVal orgNr As String, ByVal companyMail As String, ByVal password As String, ByVal companyPhone As String, ByVal companyFax As String, ByVal invoiceAddress As String, ByVal invoiceZipCode As String, ByVal invoiceCity As String, ByVal invoiceCountry As String, ByVal invoiceReference As String, ByVal invoiceLabel As String, ByVal contactName As String, ByVal contactMail As String, ByVal contactPhone As String, ByVal fromField As String, ByVal referral As String) As <System.ServiceModel.MessageParameterAttribute(Name:="addCustomerReturn")> Object
        
        ''' <summary>
        ''' Task form of addCustomer; the awaited value is the same untyped Object, so the same type
        ''' check applies after the await.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="urn:SmsSoapServerAction", ReplyAction:="*")>  _
        Function addCustomerAsync(ByVal companyName As String, ByVal orgNr As String, ByVal companyMail As String, ByVal password As String, ByVal companyPhone As String, ByVal companyFax As String, ByVal invoiceAddress As String, ByVal invoiceZipCode As String, ByVal invoiceCity As String, ByVal invoiceCountry As String, ByVal invoiceReference As String, ByVal invoiceLabel As String, ByVal contactName As String, ByVal contactMail As String, ByVal contactPhone As String, ByVal fromField As String, ByVal referral As String) As <System.ServiceModel.MessageParameterAttribute(Name:="addCustomerReturn")> System.Threading.Tasks.Task(Of Object)
        
        ''' <summary>
        ''' Takes both customerId and orgNr alongside the password and referral; the result is
        ''' integer text, as with activateCustomer.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="urn:SmsSoapServerAction", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true, Style:=System.ServiceModel.OperationFormatStyle.Rpc, Use:=System.ServiceModel.OperationFormatUse.Encoded)>  _
        Function deleteCustomer(ByVal customerId As String, ByVal password As String, ByVal referral As String, ByVal orgNr As String) As <System.ServiceModel.MessageParameterAttribute(Name:="deleteCustomerReturn"), System.Xml.Serialization.SoapElementAttribute(DataType:="integer")> String
        
        ''' <summary>
        ''' Task form of deleteCustomer with the same four parameters in the same order.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="urn:SmsSoapServerAction", ReplyAction:="*")>  _
        Function deleteCustomerAsync(ByVal customerId As String, ByVal password As String, ByVal referral As String, ByVal orgNr As String) As <System.ServiceModel.MessageParameterAttribute(Name:="deleteCustomerReturn"), System.Xml.Serialization.SoapElementAttribute(DataType:="integer")> System.Threading.Tasks.Task(Of String)
        
        ''' <summary>
        ''' The Boolean is sent as xsd:boolean, written as true or false. The result carries no data
        ''' type attribute, so it is ordinary string content rather than integer text.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="urn:SmsSoapServerAction", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true, Style:=System.ServiceModel.OperationFormatStyle.Rpc, Use:=System.ServiceModel.OperationFormatUse.Encoded)>  _
        Function getLicenseAgreement(ByVal referral As String, ByVal base64Encoded As Boolean) As <System.ServiceModel.MessageParameterAttribute(Name:="getLicenseAgreementReturn")> String
        
        ''' <summary>
        ''' Task form of getLicenseAgreement; same parameters and plain string result.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="urn:SmsSoapServerAction", ReplyAction:="*")>  _
        Function getLicenseAgreementAsync(ByVal referral As String, ByVal base64Encoded As Boolean) As <System.ServiceModel.MessageParameterAttribute(Name:="getLicenseAgreementReturn")> System.Threading.Tasks.Task(Of String)
        
        ''' <summary>
        ''' Needs only the referral value, with no customer credentials; the result is a plain
        ''' string.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="urn:SmsSoapServerAction", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true, Style:=System.ServiceModel.OperationFormatStyle.Rpc, Use:=System.ServiceModel.OperationFormatUse.Encoded)>  _
        Function getPriceList(ByVal referral As String) As <System.ServiceModel.MessageParameterAttribute(Name:="getPriceListReturn")> String
        
        ''' <summary>
        ''' Task form of getPriceList.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="urn:SmsSoapServerAction", ReplyAction:="*")>  _
        Function getPriceListAsync(ByVal referral As String) As <System.ServiceModel.MessageParameterAttribute(Name:="getPriceListReturn")> System.Threading.Tasks.Task(Of String)
        
        ''' <summary>
        ''' smsId is typed String but declared as xsd:integer on the wire, so the caller must supply
        ''' integer text such as "12345"; the status comes back as integer text as well.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="urn:SmsSoapServerAction", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true, Style:=System.ServiceModel.OperationFormatStyle.Rpc, Use:=System.ServiceModel.OperationFormatUse.Encoded)>  _
        Function getSmsStatus(<System.Xml.Serialization.SoapElementAttribute(DataType:="integer")> ByVal smsId As String) As <System.ServiceModel.MessageParameterAttribute(Name:="getSmsStatusReturn"), System.Xml.Serialization.SoapElementAttribute(DataType:="integer")> String
        
        ''' <summary>
        ''' Task form of getSmsStatus; the integer data type is repeated on both the parameter and
        ''' the result so both forms serialize alike.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="urn:SmsSoapServerAction", ReplyAction:="*")>  _
        Function getSmsStatusAsync(<System.Xml.Serialization.SoapElementAttribute(DataType:="integer")> ByVal smsId As String) As <System.ServiceModel.MessageParameterAttribute(Name:="getSmsStatusReturn"), System.Xml.Serialization.SoapElementAttribute(DataType:="integer")> System.Threading.Tasks.Task(Of String)
        
        ''' <summary>
        ''' Takes the same customerId and password pair as getSaldo and returns integer text.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="urn:SmsSoapServerAction", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true, Style:=System.ServiceModel.OperationFormatStyle.Rpc, Use:=System.ServiceModel.OperationFormatUse.Encoded)>  _
        Function refillSMS(ByVal customerId As String, ByVal password As String) As <System.ServiceModel.MessageParameterAttribute(Name:="refillSMSReturn"), System.Xml.Serialization.SoapElementAttribute(DataType:="integer")> String
        
        ''' <summary>
        ''' Task form of refillSMS.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="urn:SmsSoapServerAction", ReplyAction:="*")>  _
        Function refillSMSAsync(ByVal customerId As String, ByVal password As String) As <System.ServiceModel.MessageParameterAttribute(Name:="refillSMSReturn"), System.Xml.Serialization.SoapElementAttribute(DataType:="integer")> System.Threading.Tasks.Task(Of String)
        
        ''' <summary>
        ''' requestReply is the only integer-typed input here and must be integer text; every other
        ''' argument is a free string. Like addCustomer, the result is untyped Object and needs a
        ''' runtime type check.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="urn:SmsSoapServerAction", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true, Style:=System.ServiceModel.OperationFormatStyle.Rpc, Use:=System.ServiceModel.OperationFormatUse.Encoded)>  _
        Function sendSMS(ByVal customerId As String, ByVal password As String, ByVal referral As String, ByVal fromField As String, ByVal mobileNr As String, ByVal message As String, <System.Xml.Serialization.SoapElementAttribute(DataType:="integer")> ByVal requestReply As String, ByVal replyMail As String) As <System.ServiceModel.MessageParameterAttribute(Name:="sendSMSReturn")> Object
        
        ''' <summary>
        ''' Task form of sendSMS; the integer data type on requestReply is repeated so the Task form
        ''' sends the same request.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="urn:SmsSoapServerAction", ReplyAction:="*")>  _
        Function sendSMSAsync(ByVal customerId As String, ByVal password As String, ByVal referral As String, ByVal fromField As String, ByVal mobileNr As String, ByVal message As String, <System.Xml.Serialization.SoapElementAttribute(DataType:="integer")> ByVal requestReply As String, ByVal replyMail As String) As <System.ServiceModel.MessageParameterAttribute(Name:="sendSMSReturn")> System.Threading.Tasks.Task(Of Object)
        
        ''' <summary>
        ''' Also seventeen strings, but not in addCustomer's order: customerId and password lead,
        ''' and there is no companyMail, so argument lists cannot be shared between the two calls by
        ''' position. Unlike addCustomer, the result is integer text.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="urn:SmsSoapServerAction", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true, Style:=System.ServiceModel.OperationFormatStyle.Rpc, Use:=System.ServiceModel.OperationFormatUse.Encoded)>  _
        Function updateCustomer(ByVal customerId As String, ByVal password As String, ByVal companyName As String, ByVal orgNr As String, ByVal companyPhone As String, ByVal companyFax As String, ByVal invoiceAddress As String, ByVal invoiceZipCode As String, ByVal invoiceCity As String, ByVal invoiceCountry As String, ByVal invoiceReference As String, ByVal invoiceLabel As String, ByVal contactName As String, ByVal contactMail As String, ByVal contactPhone As String, ByVal fromField As String, ByVal referral As String) As <System.ServiceModel.MessageParameterAttribute(Name:="updateCustomerReturn"), System.Xml.Serialization.SoapElementAttribute(DataType:="integer")> String
        
        ''' <summary>
        ''' Task form of updateCustomer; same parameter order and integer text result.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="urn:SmsSoapServerAction", ReplyAction:="*")>  _
        Function updateCustomerAsync(ByVal customerId As String, ByVal password As String, ByVal companyName As String, ByVal orgNr As String, ByVal companyPhone As String, ByVal companyFax As String, ByVal invoiceAddress As String, ByVal invoiceZipCode As String, ByVal invoiceCity As String, ByVal invoiceCountry As String, ByVal invoiceReference As String, ByVal invoiceLabel As String, ByVal contactName As String, ByVal contactMail As String, ByVal contactPhone As String, ByVal fromField As String, ByVal referral As String) As <System.ServiceModel.MessageParameterAttribute(Name:="updateCustomerReturn"), System.Xml.Serialization.SoapElementAttribute(DataType:="integer")> System.Threading.Tasks.Task(Of String)
        
        ''' <summary>
        ''' Reads the account balance for the customerId and password pair; the value arrives as
        ''' integer text and must be parsed before arithmetic.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="urn:SmsSoapServerAction", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true, Style:=System.ServiceModel.OperationFormatStyle.Rpc, Use:=System.ServiceModel.OperationFormatUse.Encoded)>  _
        Function getSaldo(ByVal customerId As String, ByVal password As String) As <System.ServiceModel.MessageParameterAttribute(Name:="getSaldoReturn"), System.Xml.Serialization.SoapElementAttribute(DataType:="integer")> String
        
        ''' <summary>
        ''' Task form of getSaldo, the last operation pair in the contract.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="urn:SmsSoapServerAction", ReplyAction:="*")>  _
        Function getSaldoAsync(ByVal customerId As String, ByVal password As String) As <System.ServiceModel.MessageParameterAttribute(Name:="getSaldoReturn"), System.Xml.Serialization.SoapElementAttribute(DataType:="integer")> System.Threading.Tasks.Task(Of String)
        
    End Interface
    
End Namespace
