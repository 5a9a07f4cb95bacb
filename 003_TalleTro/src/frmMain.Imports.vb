Imports TalleTro.triggerWebService
Imports ComponentFactory.Krypton.Toolkit
Imports System.Math
Imports System.Threading
Imports System.Net.Mail
Imports System.Runtime.InteropServices.ComTypes
Imports TalleTro.propActionCreateZipFile
Imports TalleTro.propActionShowChat
Imports TalleTro.propActionExecuteBatch
Imports TalleTro.propTriggerWaitBlock
Imports System.ServiceModel
Imports System.Data.SqlClient
Imports TalleTro.triggerRSSfeed


Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region "INITIALISE Windows Form"

#End Region

End Class
