Option Strict On
Option Explicit On


Namespace WebDatatalSE
    
    ''' <summary>
    ''' Client proxy for the SMS SOAP service. It inherits channel creation, opening and closing
    ''' from ClientBase, and it implements the service contract by passing every call, argument for
    ''' argument, to MyBase.Channel. The result and any fault therefore come unchanged from the
    ''' remote operation. Each operation has a blocking form and an Async form that returns a Task.
    ''' modSmsService does not use this class; it builds its own channel from a ChannelFactory of
    ''' the same contract.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Public Class SmsSoapServerPortTypeClient
        Inherits System.ServiceModel.ClientBase(Of pluginTools.WebDatatalSE.SmsSoapServerPortType)
        Implements pluginTools.WebDatatalSE.SmsSoapServerPortType
        
        ''' <summary>
        ''' Reads the binding and address from the application configuration's client endpoint for
        ''' this contract.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Selects a configured endpoint by its name, for when configuration holds more than one
        ''' endpoint for this contract.
        ''' </summary>
        Public Sub New(ByVal endpointConfigurationName As String)
            MyBase.New(endpointConfigurationName)
        End Sub
        
        ''' <summary>
        ''' Uses the named configured endpoint but replaces its address with remoteAddress, given as
        ''' a URI string, so the same binding can point at another server.
        ''' </summary>
        Public Sub New(ByVal endpointConfigurationName As String, ByVal remoteAddress As String)
            MyBase.New(endpointConfigurationName, remoteAddress)
        End Sub
        
        ''' <summary>
        ''' Same as above, but the address is an EndpointAddress object, which can also carry
        ''' identity and headers besides the URI.
        ''' </summary>
        Public Sub New(ByVal endpointConfigurationName As String, ByVal remoteAddress As System.ServiceModel.EndpointAddress)
            MyBase.New(endpointConfigurationName, remoteAddress)
        End Sub
        
        ''' <summary>
        ''' Needs no configuration: binding and address are both supplied in code, as modSmsService
        ''' does with a BasicHttpBinding for its ChannelFactory.
        ''' </summary>
        Public Sub New(ByVal binding As System.ServiceModel.Channels.Binding, ByVal remoteAddress As System.ServiceModel.EndpointAddress)
            MyBase.New(binding, remoteAddress)
        End Sub
        
        ''' <summary>
        ''' Sends the activation code together with the customer credentials and returns the
        ''' service's string reply without parsing it.
        ''' </summary>
        Public Function activateCustomer(ByVal customerId As String, ByVal password As String, ByVal activationCode As String) As String Implements pluginTools.WebDatatalSE.SmsSoapServerPortType.activateCustomer
            Return MyBase.Channel.activateCustomer(customerId, password, activationCode)
        End Function
        
        ''' <summary>
        ''' Returns the Task from the channel without awaiting it, so transport errors and SOAP
        ''' faults surface only when the caller awaits it or reads Result; the same holds for every
        ''' Async method here.
        ''' </summary>
        Public Function activateCustomerAsync(ByVal customerId As String, ByVal password As String, ByVal activationCode As String) As System.Threading.Tasks.Task(Of String) Implements pluginTools.WebDatatalSE.SmsSoapServerPortType.activateCustomerAsync
            Return MyBase.Channel.activateCustomerAsync(customerId, password, activationCode)
        End Function
        
        ''' <summary>
        ''' Registers a company with the 17 fields passed through in contract order; the reply is
        ''' typed Object, so callers must convert it themselves.
        ''' </summary>
        Public Function addCustomer(ByVal companyName As String, ByVal orgNr As String, ByVal companyMail As String, ByVal password As String, ByVal companyPhone As String, ByVal companyFax As String, ByVal invoiceAddress As String, ByVal invoiceZipCode As String, ByVal invoiceCity As String, ByVal invoiceCountry As String, ByVal invoiceReference As String, ByVal invoiceLabel As String, ByVal contactName As String, ByVal contactMail As String, ByVal contactPhone As String, ByVal fromField As String, ByVal referral As String) As Object Implements pluginTools.WebDatatalSE.SmsSoapServerPortType.addCustomer
            Return MyBase.Channel.addCustomer(companyName, orgNr, companyMail, password, companyPhone, companyFax, invoiceAddress, invoiceZipCode, invoiceCity, invoiceCountry, invoiceReference, invoiceLabel, contactName, contactMail, contactPhone, fromField, referral)
        End Function
        
        Public Function addCustomerAsync(ByVal companyName As String, ByVal orgNr As String, ByVal companyMail As String, ByVal password As String, ByVal companyPhone As String, ByVal companyFax As String, ByVal invoiceAddress As String, ByVal invoiceZipCode As String, ByVal invoiceCity As String, ByVal invoiceCountry As String, ByVal invoiceReference As String, ByVal invoiceLabel As String, ByVal contactName As String, ByVal contactMail As String, ByVal contactPhone As String, ByVal fromField As String, ByVal referral As String) As System.Threading.Tasks.Task(Of Object) Implements pluginTools.WebDatatalSE.SmsSoapServerPortType.addCustomerAsync
            Return MyBase.Channel.addCustomerAsync(companyName, orgNr, companyMail, password, companyPhone, companyFax, invoiceAddress, invoiceZipCode, invoiceCity, invoiceCountry, invoiceReference, invoiceLabel, contactName, contactMail, contactPhone, fromField, referral)
        End Function
        
        ''' <summary>
        ''' Besides customerId and password, the service also receives referral and orgNr for the
        ''' deletion.
        ''' </summary>
        Public Function deleteCustomer(ByVal customerId As String, ByVal password As String, ByVal referral As String, ByVal orgNr As String) As String Implements pluginTools.WebDatatalSE.SmsSoapServerPortType.deleteCustomer
            Return MyBase.Channel.deleteCustomer(customerId, password, referral, orgNr)
        End Function
        
        Public Function deleteCustomerAsync(ByVal customerId As String, ByVal password As String, ByVal referral As String, ByVal orgNr As String) As System.Threading.Tasks.Task(Of String) Implements pluginTools.WebDatatalSE.SmsSoapServerPortType.deleteCustomerAsync
            Return MyBase.Channel.deleteCustomerAsync(customerId, password, referral, orgNr)
        End Function
        
        ''' <summary>
        ''' base64Encoded is passed to the service as is; whether the returned text is Base64 is
        ''' decided by the remote side.
        ''' </summary>
        Public Function getLicenseAgreement(ByVal referral As String, ByVal base64Encoded As Boolean) As String Implements pluginTools.WebDatatalSE.SmsSoapServerPortType.getLicenseAgreement
            Return MyBase.Channel.getLicenseAgreement(referral, base64Encoded)
        End Function
        
        Public Function getLicenseAgreementAsync(ByVal referral As String, ByVal base64Encoded As Boolean) As System.Threading.Tasks.Task(Of String) Implements pluginTools.WebDatatalSE.SmsSoapServerPortType.getLicenseAgreementAsync
            Return MyBase.Channel.getLicenseAgreementAsync(referral, base64Encoded)
        End Function
        
        ''' <summary>
        ''' The price list comes back as one string, selected only by referral and without
        ''' credentials.
        ''' </summary>
        Public Function getPriceList(ByVal referral As String) As String Implements pluginTools.WebDatatalSE.SmsSoapServerPortType.getPriceList
            Return MyBase.Channel.getPriceList(referral)
        End Function
        
        Public Function getPriceListAsync(ByVal referral As String) As System.Threading.Tasks.Task(Of String) Implements pluginTools.WebDatatalSE.SmsSoapServerPortType.getPriceListAsync
            Return MyBase.Channel.getPriceListAsync(referral)
        End Function
        
        ''' <summary>
        ''' Looks up delivery status by the id that sendSMS returned; modSmsService stores the reply
        ''' string as it comes.
        ''' </summary>
        Public Function getSmsStatus(ByVal smsId As String) As String Implements pluginTools.WebDatatalSE.SmsSoapServerPortType.getSmsStatus
            Return MyBase.Channel.getSmsStatus(smsId)
        End Function
        
        Public Function getSmsStatusAsync(ByVal smsId As String) As System.Threading.Tasks.Task(Of String) Implements pluginTools.WebDatatalSE.SmsSoapServerPortType.getSmsStatusAsync
            Return MyBase.Channel.getSmsStatusAsync(smsId)
        End Function
        
        Public Function refillSMS(ByVal customerId As String, ByVal password As String) As String Implements pluginTools.WebDatatalSE.SmsSoapServerPortType.refillSMS
            Return MyBase.Channel.refillSMS(customerId, password)
        End Function
        
        Public Function refillSMSAsync(ByVal customerId As String, ByVal password As String) As System.Threading.Tasks.Task(Of String) Implements pluginTools.WebDatatalSE.SmsSoapServerPortType.refillSMSAsync
            Return MyBase.Channel.refillSMSAsync(customerId, password)
        End Function
        
        ''' <summary>
        ''' The reply is typed Object; modSmsService converts it to a String array and keeps element
        ''' 0 as the SMS id. message is sent as given, so line breaks must already be real
        ''' line-break characters, which modSmsService inserts beforehand.
        ''' </summary>
        Public Function sendSMS(ByVal customerId As String, ByVal password As String, ByVal referral As String, ByVal fromField As String, ByVal mobileNr As String, ByVal message As String, ByVal requestReply As String, ByVal replyMail As String) As Object Implements pluginTools.WebDatatalSE.SmsSoapServerPortType.sendSMS
            Return MyBase.Channel.sendSMS(customerId, password, referral, fromField, mobileNr, message, requestReply, replyMail)
        End Function
        
        Public Function sendSMSAsync(ByVal customerId As String, ByVal password As String, ByVal referral As String, ByVal fromField As String, ByVal mobileNr As String, ByVal message As String, ByVal requestReply As String, ByVal replyMail As String) As System.Threading.Tasks.Task(Of Object) Implements pluginTools.WebDatatalSE.SmsSoapServerPortType.sendSMSAsync
            Return MyBase.Channel.sendSMSAsync(customerId, password, referral, fromField, mobileNr, message, requestReply, replyMail)
        End Function
        
        ''' <summary>
        ''' Takes the same company fields as addCustomer except companyMail, preceded by customerId
        ''' and password, and returns a String rather than an Object.
        ''' </summary>
        Public Function updateCustomer(ByVal customerId As String, ByVal password As String, ByVal companyName As String, ByVal orgNr As String, ByVal companyPhone As String, ByVal companyFax As String, ByVal invoiceAddress As String, ByVal invoiceZipCode As String, ByVal invoiceCity As String, ByVal invoiceCountry As String, ByVal invoiceReference As String, ByVal invoiceLabel As String, ByVal contactName As String, ByVal contactMail As String, ByVal contactPhone As String, ByVal fromField As String, ByVal referral As String) As String Implements pluginTools.WebDatatalSE.SmsSoapServerPortType.updateCustomer
            Return MyBase.Channel.updateCustomer(customerId, password, companyName, orgNr, companyPhone, companyFax, invoiceAddress, invoiceZipCode, invoiceCity, invoiceCountry, invoiceReference, invoiceLabel, contactName, contactMail, contactPhone, fromField, referral)
        End Function
        
        Public Function updateCustomerAsync(ByVal customerId As String, ByVal password As String, ByVal companyName As String, ByVal orgNr As String, ByVal companyPhone As String, ByVal companyFax As String, ByVal invoiceAddress As String, ByVal invoiceZipCode As String, ByVal invoiceCity As String, ByVal invoiceCountry As String, ByVal invoiceReference As String, ByVal invoiceLabel As String, ByVal contactName As String, ByVal contactMail As String, ByVal contactPhone As String, ByVal fromField As String, ByVal referral As String) As System.Threading.Tasks.Task(Of String) Implements pluginTools.WebDatatalSE.SmsSoapServerPortType.updateCustomerAsync
            Return MyBase.Channel.updateCustomerAsync(customerId, password, companyName, orgNr, companyPhone, companyFax, invoiceAddress, invoiceZipCode, invoiceCity, invoiceCountry, invoiceReference, invoiceLabel, contactName, contactMail, contactPhone, fromField, referral)
        End Function
        
        ''' <summary>
        ''' Queries the account balance with the same credential pair used by refillSMS.
        ''' </summary>
        Public Function getSaldo(ByVal customerId As String, ByVal password As String) As String Implements pluginTools.WebDatatalSE.SmsSoapServerPortType.getSaldo
            Return MyBase.Channel.getSaldo(customerId, password)
        End Function
        
        Public Function getSaldoAsync(ByVal customerId As String, ByVal password As String) As System.Threading.Tasks.Task(Of String) Implements pluginTools.WebDatatalSE.SmsSoapServerPortType.getSaldoAsync
            Return MyBase.Channel.getSaldoAsync(customerId, password)
        End Function
    End Class
End Namespace
