<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Apoyo de las pruebas: filas en la base de datos, la ventana Bultos abierta como la abre el
''' inicio, y los diálogos (MsgBox, InputBox) respondidos por la prueba.
''' </summary>
Public Module Apoyo
    Public ReadOnly CadenaConexion As String = Configuration.ConfigurationManager.ConnectionStrings("portes").ConnectionString

    ''' <summary>
    ''' Textos de los diálogos mostrados durante la prueba, en orden.
    ''' </summary>
    Public Mensajes As New List(Of String)
    Private respuestas As New Queue(Of String)

    ''' <summary>
    ''' Respuestas a los próximos diálogos, en orden: el botón de un MsgBox ("Yes", "No",
    ''' "Cancel", "OK") o el texto que se escribe en un InputBox. Sin respuesta se pulsa OK.
    ''' </summary>
    Public Sub Responder(ParamArray textos() As String)
        For Each t In textos
            respuestas.Enqueue(t)
        Next
    End Sub

    Private Function Comando(cn As MySqlConnection, sql As String, valores() As Object) As MySqlCommand
        Dim cmd As New MySqlCommand(sql, cn)
        For i = 0 To valores.Length - 1
            cmd.Parameters.AddWithValue("@p" & i, valores(i))
        Next
        Return cmd
    End Function

    Public Function Filas(sql As String, ParamArray valores() As Object) As DataTable
        Using cn As New MySqlConnection(CadenaConexion)
            cn.Open()
            Dim dt As New DataTable
            Using da As New MySqlDataAdapter(Comando(cn, sql, valores))
                da.Fill(dt)
            End Using
            Return dt
        End Using
    End Function

    Public Function Valor(sql As String, ParamArray valores() As Object) As Object
        Using cn As New MySqlConnection(CadenaConexion)
            cn.Open()
            Return Comando(cn, sql, valores).ExecuteScalar()
        End Using
    End Function

    ''' <summary>
    ''' Inserta una fila dada por pares columna, valor.
    ''' </summary>
    Public Sub Insertar(tabla As String, ParamArray pares() As Object)
        Dim columnas As New List(Of String)
        Dim valores As New List(Of Object)
        For i = 0 To pares.Length - 1 Step 2
            columnas.Add(pares(i))
            valores.Add(pares(i + 1))
        Next
        Dim marcas = Enumerable.Range(0, valores.Count).Select(Function(n) "@p" & n)
        Valor("INSERT INTO " & tabla & " (" & String.Join(", ", columnas) & ") VALUES (" & String.Join(", ", marcas) & ")", valores.ToArray())
    End Sub

    Public Sub VaciarBase()
        For Each fila As DataRow In Filas("SELECT table_name FROM information_schema.tables WHERE table_schema = DATABASE()").Rows
            Valor("TRUNCATE TABLE " & fila(0).ToString())
        Next
    End Sub

    ''' <summary>
    ''' Corre la prueba en un hilo de ventanas (STA) atendiendo los diálogos que se abran, y
    ''' relanza lo que falle dentro.
    ''' </summary>
    Public Sub EnVentana(prueba As Action)
        Dim fallo As Exception = Nothing
        Mensajes.Clear()
        respuestas.Clear()
        Dim hilo As New Threading.Thread(
            Sub()
                Dim reloj As New Timer With {.Interval = 50}
                AddHandler reloj.Tick, AddressOf AtenderDialogos
                reloj.Start()
                Try
                    prueba()
                Catch ex As Exception
                    fallo = ex
                End Try
                reloj.Stop()
                For Each f In Application.OpenForms.Cast(Of Form).ToArray()
                    f.Dispose()
                Next
            End Sub)
        hilo.SetApartmentState(Threading.ApartmentState.STA)
        hilo.Start()
        hilo.Join()
        If fallo IsNot Nothing Then Throw New Exception(fallo.Message & " | diálogos: " & String.Join(" / ", Mensajes), fallo)
    End Sub

    Private Sub AtenderDialogos(sender As Object, e As EventArgs)
        For Each f In Application.OpenForms.Cast(Of Form).ToArray()
            If Not f.Modal OrElse Not f.Visible Then Continue For
            If f.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance) Is Nothing AndAlso Not f.Controls.OfType(Of Button).Any(Function(b) b.Text = "OK") Then Continue For
            Dim respuesta = If(respuestas.Count > 0, respuestas.Dequeue(), "OK")
            Dim texto = f.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
            If texto IsNot Nothing Then
                Mensajes.Add(texto.GetValue(f))
                Dim boton = f.Controls.OfType(Of Button).FirstOrDefault(Function(b) b.Text = respuesta)
                If boton Is Nothing Then boton = f.Controls.OfType(Of Button).First()
                boton.PerformClick()
            Else
                Mensajes.Add(String.Join(" ", f.Controls.OfType(Of Label).Select(Function(l) l.Text)))
                Dim caja = f.Controls.OfType(Of TextBox).FirstOrDefault()
                If caja IsNot Nothing Then caja.Text = respuesta
                f.Controls.OfType(Of Button).First(Function(b) b.Text = "OK").PerformClick()
            End If
        Next
    End Sub

    ''' <summary>
    ''' Abre Bultos sobre un porte como el inicio: PORTE REVISION RUTA EMPLEADO.
    ''' </summary>
    Public Function AbrirPorte(porte As Integer, revision As Integer, ruta As Integer, empleado As String) As Bultos
        Dim ventana As New Bultos()
        ventana.idportebl = porte
        ventana.revisionbl = revision
        ventana.rutabl = ruta
        ventana._auth_id = empleado
        Return Mostrar(ventana)
    End Function

    ''' <summary>
    ''' Abre Bultos en el modo de espera como el inicio: espera EMPLEADO.
    ''' </summary>
    Public Function AbrirEspera(empleado As String) As Bultos
        Dim ventana As New Bultos()
        ventana.bulto_espera = 1
        ventana._auth_id = empleado
        Return Mostrar(ventana)
    End Function

    ''' <summary>
    ''' Muestra la ventana y comprueba que Bultos_Load no la cerró con un error.
    ''' </summary>
    Private Function Mostrar(ventana As Bultos) As Bultos
        ventana.Show()
        Application.DoEvents()
        Assert.False(ventana.IsDisposed, "Bultos_Load falló")
        Return ventana
    End Function
End Module
