' Stand-in for the maker's Utilidades library, which can't be had. ConexionBD opens the
' program's database and runs its statements, Colorear colours the controls of a form and
' Redimensionar fits a form to the screen. Only the members that the program calls; it uses
' the OleDb types alone.
Imports System.Data.OleDb

Namespace Global.Utilidades

    Public Class ConexionBD
        Public _conexion As OleDbConnection

        Public Sub New(conexion As OleDbConnection)
            _conexion = conexion
        End Sub

        ''' <summary>
        ''' Opens the database of the program type, &lt;tipo&gt;.accdb beside the program.
        ''' </summary>
        Public Shared Function AbrirConexionXTipoPrograma(tipo As String) As ConexionBD
            Dim conexion As New OleDbConnection("Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" & Application.StartupPath & "\" & tipo & ".accdb")
            conexion.Open()
            Return New ConexionBD(conexion)
        End Function

        Public Function ConsultaBD(sql As String) As OleDbDataReader
            Return New OleDbCommand(sql, _conexion).ExecuteReader()
        End Function

        Public Sub GrabacionBD(sql As String)
            Call New OleDbCommand(sql, _conexion).ExecuteNonQuery()
        End Sub

        ''' <summary>
        ''' Inserts one row from "campo=valor|campo=valor|...", the values as parameters. The last
        ''' three arguments are not used by this stand-in.
        ''' </summary>
        Public Sub Insert_BD_Local(tabla As String, campos As String, opcion1 As String, opcion2 As Boolean, opcion3 As String)
            Dim comando As New OleDbCommand("", _conexion)
            Dim nombres As New List(Of String)
            Dim valores As New List(Of String)
            For Each par As String In campos.Split("|"c)
                If par.Contains("=") Then
                    nombres.Add(par.Substring(0, par.IndexOf("=")))
                    valores.Add("@p" & nombres.Count)
                    comando.Parameters.AddWithValue(valores.Last, par.Substring(par.IndexOf("=") + 1))
                End If
            Next
            comando.CommandText = "insert into " & tabla & " (" & String.Join(",", nombres) & ") values (" & String.Join(",", valores) & ")"
            comando.ExecuteNonQuery()
        End Sub
    End Class

    Public Class Colorear
        Public Sub New(conexion As OleDbConnection, disco As String, procesador As String, nombreFormulario As String)
        End Sub

        Public Function ObtenerColor_Foco() As Color
            Return Color.LightYellow
        End Function

        Public Function ObtenercolorTextBox() As Color
            Return Color.White
        End Function

        Public Function ObtenercolorFondoBoton() As Color
            Return Color.Gainsboro
        End Function

        Public Sub ColorearFormulario(contenedor As Control)
            For Each control As Control In contenedor.Controls
                If TypeOf control Is TextBox Then control.BackColor = ObtenercolorTextBox()
                If TypeOf control Is Button Then control.BackColor = ObtenercolorFondoBoton()
                ColorearFormulario(control)
            Next
        End Sub
    End Class

    Public Class Redimensionar
        Public Sub New(conexion As OleDbConnection, disco As String, procesador As String)
        End Sub

        ''' <summary>
        ''' Shrinks a form that is larger than the screen, keeping its proportions.
        ''' </summary>
        Public Sub CambiarTamaño(formulario As Form, ancho As Integer, alto As Integer, anchoPantalla As Integer, altoPantalla As Integer, centrar As Boolean)
            Dim factor As Single = Math.Min(1, Math.Min(anchoPantalla / ancho, altoPantalla / alto))
            If factor < 1 Then formulario.Scale(New SizeF(factor, factor))
            If centrar Then formulario.StartPosition = FormStartPosition.CenterScreen
        End Sub
    End Class

End Namespace
