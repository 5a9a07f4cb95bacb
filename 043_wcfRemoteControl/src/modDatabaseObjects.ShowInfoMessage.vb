' Holds a global switch that decides whether SQL Server info messages get logged.
Imports Oracle.DataAccess.Client
Imports System.Data.Odbc
Imports System.Data.OleDb
Imports MySql.Data.MySqlClient

Module modDatabaseObjects
    ''' <summary>
    ''' Read on each InfoMessage event. False, the default, drops the messages.
    ''' </summary>
    Public gDatabaseShowInfoMessage As Boolean

End Module
