' Public module fields shared across the whole program: an OLE DB connection, helpers and
' settings, with tipo_programa starting as SUPERMERCADO.
Imports System.Data.OleDb
Imports Utilidades

Module Principal
    Public con As OleDbConnection
    Public bd As ConexionBD
    Public disco_num As String
    Public procesador As String

    Public tipo_programa As String = "SUPERMERCADO"
    Public tam As Redimensionar
End Module
