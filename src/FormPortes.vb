''' <summary>
''' Ventana de la lista de portes del programa mayor, que abre Bultos. Aquí solo tiene lo que
''' Bultos usa: la lista de destinatarios del aviso y el HTML del correo.
''' </summary>
Public Class FormPortes
    Inherits Form

    Public destinatarios As New ArrayList

    ''' <summary>
    ''' Al cargar la lista se empieza de nuevo: sin destinatarios.
    ''' </summary>
    Public Sub FormPortes_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        destinatarios.Clear()
    End Sub

    ''' <summary>
    ''' Cuerpo HTML del aviso: un título con el estado y una tabla por cada DataTable, con los
    ''' nombres de columna como cabecera y una fila por registro.
    ''' </summary>
    Public Function comvertToHTML(origen As DataTable, destino As DataTable, bultos As DataTable, estados As DataTable, generales As DataTable, contactosOrigen As DataTable, contactosDestino As DataTable, opcion As Integer, estado As String) As String
        Dim html As New Text.StringBuilder
        html.Append("<html><body><h2>Porte " & Net.WebUtility.HtmlEncode(estado) & "</h2>")
        For Each tabla As DataTable In {origen, destino, bultos, estados, generales, contactosOrigen, contactosDestino}
            html.Append("<table border=""1""><tr>")
            For Each columna As DataColumn In tabla.Columns
                html.Append("<th>" & Net.WebUtility.HtmlEncode(columna.ColumnName) & "</th>")
            Next
            html.Append("</tr>")
            For Each fila As DataRow In tabla.Rows
                html.Append("<tr>")
                For Each valor In fila.ItemArray
                    html.Append("<td>" & Net.WebUtility.HtmlEncode(valor.ToString()) & "</td>")
                Next
                html.Append("</tr>")
            Next
            html.Append("</table><br>")
        Next
        html.Append("</body></html>")
        Return html.ToString()
    End Function
End Class
