' Stand-in for System.Data.OleDb, which Mono does not implement (it only throws). The program
' opens its Access files with an ACE connection string; here the string's Data Source names a
' SQLite file and the work is handed to SQLite through Mono.Data.Sqlite. Only the members that
' the program and the Utilidades stand-in call.
Imports Mono.Data.Sqlite

Namespace Global.System.Data.OleDb

    Public Class OleDbConnection
        Friend ReadOnly Sqlite As SqliteConnection

        Public Sub New(cadenaConexion As String)
            Dim archivo As String = ""
            For Each parte As String In cadenaConexion.Split(";"c)
                Dim par() As String = parte.Split(New Char() {"="c}, 2)
                If par.Length = 2 AndAlso par(0).Trim.ToLower = "data source" Then archivo = par(1).Trim.Replace("\", "/")
            Next
            Sqlite = New SqliteConnection("Data Source=" & archivo)
        End Sub

        Public Sub Open()
            Sqlite.Open()
        End Sub

        Public Sub Close()
            Sqlite.Close()
        End Sub

        ''' <summary>
        ''' Only the list of tables is served: one row a table, its name in TABLE_NAME.
        ''' </summary>
        Public Function GetOleDbSchemaTable(esquema As Guid, restricciones As Object()) As DataTable
            Dim tabla As New DataTable
            Call New SqliteDataAdapter("select name as TABLE_NAME from sqlite_master where type='table'", Sqlite).Fill(tabla)
            Return tabla
        End Function
    End Class

    Public NotInheritable Class OleDbSchemaGuid
        Public Shared ReadOnly Tables As Guid = Guid.NewGuid()
    End Class

    Public Class OleDbCommand
        Private ReadOnly comando As SqliteCommand

        Public Sub New(sql As String, conexion As OleDbConnection)
            comando = New SqliteCommand(sql, conexion.Sqlite)
        End Sub

        Public Property CommandText As String
            Get
                Return comando.CommandText
            End Get
            Set(value As String)
                comando.CommandText = value
            End Set
        End Property

        Public ReadOnly Property Parameters As SqliteParameterCollection
            Get
                Return comando.Parameters
            End Get
        End Property

        Public Function ExecuteReader() As OleDbDataReader
            Return New OleDbDataReader(comando.ExecuteReader())
        End Function

        Public Function ExecuteNonQuery() As Integer
            Return comando.ExecuteNonQuery()
        End Function
    End Class

    Public Class OleDbDataReader
        Private ReadOnly lector As SqliteDataReader

        Friend Sub New(lectorSqlite As SqliteDataReader)
            lector = lectorSqlite
        End Sub

        Public Function Read() As Boolean
            Return lector.Read()
        End Function

        Default Public ReadOnly Property Item(nombre As String) As Object
            Get
                Return lector(nombre)
            End Get
        End Property

        Public Sub Close()
            lector.Close()
        End Sub
    End Class

    Public Class OleDbDataAdapter
        Private ReadOnly adaptador As SqliteDataAdapter

        Public Sub New(sql As String, conexion As OleDbConnection)
            adaptador = New SqliteDataAdapter(sql, conexion.Sqlite)
        End Sub

        Public Function Fill(datos As DataSet, tabla As String) As Integer
            Return adaptador.Fill(datos, tabla)
        End Function
    End Class

End Namespace
