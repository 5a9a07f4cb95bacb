' Stand-in for Oracle.DataAccess (ODP.NET, unmanaged): compile-time surface only; no Oracle client exists here, so Open refuses.
Imports System.Data
Imports System.Data.Common

Namespace Oracle.DataAccess.Client

    Public Enum OracleDbType
        BFile = 101
        Blob = 102
        [Byte] = 103
        [Char] = 104
        Clob = 105
        [Date] = 106
        [Decimal] = 107
        [Double] = 108
        [Long] = 109
        LongRaw = 110
        Int16 = 111
        Int32 = 112
        Int64 = 113
        IntervalDS = 114
        IntervalYM = 115
        NClob = 116
        NChar = 117
        NVarchar2 = 119
        Raw = 120
        RefCursor = 121
        [Single] = 122
        TimeStamp = 123
        TimeStampLTZ = 124
        TimeStampTZ = 125
        Varchar2 = 126
        XmlType = 127
    End Enum

    Public Class OracleInfoMessageEventArgs
        Inherits EventArgs
        Public Property Message As String = ""
    End Class

    Public Delegate Sub OracleInfoMessageEventHandler(sender As Object, eventArgs As OracleInfoMessageEventArgs)

    Public Class OracleConnection
        Implements IDisposable
        Public Property ConnectionString As String = ""
        Public ReadOnly Property State As ConnectionState = ConnectionState.Closed
        Public Event InfoMessage As OracleInfoMessageEventHandler

        Public Sub New()
        End Sub
        Public Sub New(connectionString As String)
            Me.ConnectionString = connectionString
        End Sub
        Public Sub Open()
            Throw New NotSupportedException("The Oracle Data Provider (ODP.NET) is not installed on this machine.")
        End Sub
        Public Sub Close()
        End Sub
        Public Function BeginTransaction() As OracleTransaction
            Throw New InvalidOperationException("The connection is not open.")
        End Function
        Public Function GetSchema(collectionName As String) As DataTable
            Throw New InvalidOperationException("The connection is not open.")
        End Function
        Public Function GetSchema(collectionName As String, restrictionValues As String()) As DataTable
            Throw New InvalidOperationException("The connection is not open.")
        End Function
        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

    Public Class OracleConnectionStringBuilder
        Inherits DbConnectionStringBuilder
        Public Sub New()
        End Sub
        Public Sub New(connectionString As String)
            Me.ConnectionString = connectionString
        End Sub
    End Class

    Public Class OracleTransaction
        Implements IDisposable
        Public Sub Commit()
        End Sub
        Public Sub Rollback()
        End Sub
        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

    Public Class OracleParameter
        Public Property ParameterName As String
        Public Property OracleDbType As OracleDbType
        Public Property Size As Integer
        Public Property Direction As ParameterDirection = ParameterDirection.Input
        Public Property Value As Object
    End Class

    Public Class OracleParameterCollection
        Inherits System.Collections.ObjectModel.KeyedCollection(Of String, OracleParameter)
        Protected Overrides Function GetKeyForItem(item As OracleParameter) As String
            Return item.ParameterName
        End Function
        Public Overloads Function Add(name As String, dbType As OracleDbType, size As Integer) As OracleParameter
            Dim p As New OracleParameter With {.ParameterName = name, .OracleDbType = dbType, .Size = size}
            Add(p)
            Return p
        End Function
    End Class

    Public Class OracleCommand
        Implements IDisposable
        Public Property CommandText As String
        Public Property Connection As OracleConnection
        Public Property CommandTimeout As Integer
        Public Property CommandType As CommandType = CommandType.Text
        Public Property Transaction As OracleTransaction
        Public ReadOnly Property Parameters As New OracleParameterCollection
        Public Sub New()
        End Sub
        Public Sub New(commandText As String, connection As OracleConnection)
            Me.CommandText = commandText
            Me.Connection = connection
        End Sub
        Public Function ExecuteReader() As OracleDataReader
            Throw New InvalidOperationException("The connection is not open.")
        End Function
        Public Function ExecuteNonQuery() As Integer
            Throw New InvalidOperationException("The connection is not open.")
        End Function
        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

    Public Class OracleDataReader
        Implements IDisposable
        Public ReadOnly Property RecordsAffected As Integer = -1
        Public ReadOnly Property IsClosed As Boolean = True
        Public Function Read() As Boolean
            Return False
        End Function
        Default Public ReadOnly Property Item(name As String) As Object
            Get
                Throw New IndexOutOfRangeException(name)
            End Get
        End Property
        Public Sub Close()
        End Sub
        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

    Public Class OracleDataAdapter
        Implements IDisposable
        Public Property SelectCommand As OracleCommand
        Public Function Fill(dataSet As DataSet) As Integer
            Throw New InvalidOperationException("The connection is not open.")
        End Function
        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

End Namespace
