' Declares the public triggerQuery class, which holds no members.
Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports Obterel.QueryTools.wcfRemoteControl
Imports MySql.Data.MySqlClient

Public Class triggerQuery

End Class
