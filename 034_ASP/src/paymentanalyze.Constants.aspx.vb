' Names the payment-analyze pieces read and no file of them declares: list entries, the session key
' that grants every company, the reconcile type, the report header and the first date of the records.
Partial Public Class PaymentAnalyze

    Private Shadows Const header As String = "Report "
    Private Const everyone As String = "(all)"
    Private Const everyDepositDate As String = "(all dates)"
    Private Const Ts_Key As String = "myCustomersAll"
    Private Const Manual_Reconcile As String = "Manual"
    Private Const deploymentDate As String = "2014-01-01"

End Class

''' <summary>Session and view state keys and the payer types of the payment analysis.</summary>
Friend Class jalvatraVBNet

    Friend Const namePaymentAnalyzeConnectionStringAP As String = "PADB"
    Friend Const ActivePayerType As String = "FinancialInstitution"
    Friend Const ActivePID As String = "FinancialInstitution"
    Friend Const ActivePayerBGC As String = "BGC"
    Friend Const ActivePayerNordea As String = "NORDEA"
    Friend Const ActivePayerSUS As String = "SUS"
    Friend Const vStateReportView As String = "ReportView"
    Friend Const vCookieHTML As String = "ReportHTML"

End Class
