''' <summary>
''' Solicitar el porte con Button4 y los adjuntos de ButtonAñadir, ButtonQuitar y ButtonSubir,
''' contra la base, el servidor SFTP y el SMTP reales.
''' </summary>
Public Class SolicitudTests
    Private Const Buzon As String = "/var/mail/portes/new"
    Private Const Subidas As String = "/var/www/html/portalSolvirel/uploads/portes/"
    Private Const Locales As String = "/tmp/adjuntos_solicitud/"
    Private Const Subidos As String = "Los archivos seleccionados han sido subidos"
    Private Const Destinos As String = "portes@transportes.example, ana@transportes.example, almacen.madrid@transportes.example, luis@transportes.example, almacen.coruna@transportes.example"

    Private Sub Vaciar(carpeta As String)
        IO.Directory.CreateDirectory(carpeta)
        For Each f In IO.Directory.GetFiles(carpeta)
            IO.File.Delete(f)
        Next
    End Sub

    ''' <summary>
    ''' El único correo llegado al buzón; si no llegó, el fallo muestra los diálogos (el error SMTP).
    ''' </summary>
    Private Function CorreoLlegado() As String
        Dim correos = IO.Directory.GetFiles(Buzon)
        Assert.True(correos.Length = 1, correos.Length & " correos | diálogos: " & String.Join(" / ", Mensajes))
        Return IO.File.ReadAllText(correos(0))
    End Function

    Private Function Estados() As String
        Return String.Join(" | ", Filas("SELECT id_tipo_estado, revision, cod_empleado, fecha_fin IS NULL AS abierto FROM prts_estados_porte ORDER BY id").Rows.Cast(Of DataRow).Select(Function(r) String.Join(",", r.ItemArray)))
    End Function

    ''' <summary>
    ''' Texto de una cabecera del correo, desplegada y con las palabras =?juego?B|Q?…?= descifradas.
    ''' </summary>
    Private Function Cabecera(correo As String, nombre As String) As String
        Dim valor = Text.RegularExpressions.Regex.Match(correo, "^" & nombre & ":[ \t]*(.*(?:\r?\n[ \t].*)*)", Text.RegularExpressions.RegexOptions.Multiline).Groups(1).Value
        valor = Text.RegularExpressions.Regex.Replace(valor, "\?=\s+=\?", "?==?").Replace(vbCr, "").Replace(vbLf, "")
        Return Text.RegularExpressions.Regex.Replace(valor, "=\?([^?]+)\?([BbQq])\?([^?]*)\?=",
            Function(m)
                Dim juego = Text.Encoding.GetEncoding(m.Groups(1).Value)
                If m.Groups(2).Value.ToUpper() = "B" Then Return juego.GetString(Convert.FromBase64String(m.Groups(3).Value))
                Dim octetos = Text.RegularExpressions.Regex.Matches(m.Groups(3).Value.Replace("_", " "), "=([0-9A-Fa-f]{2})|.", Text.RegularExpressions.RegexOptions.Singleline).Cast(Of Text.RegularExpressions.Match).Select(Function(o) If(o.Groups(1).Success, Convert.ToByte(o.Groups(1).Value, 16), CByte(AscW(o.Value))))
                Return juego.GetString(octetos.ToArray())
            End Function)
    End Function

    ''' <summary>
    ''' Los adjuntos del correo como "nombre=contenido" (contenido en base64 descifrado).
    ''' </summary>
    Private Function Adjuntos(correo As String) As String()
        Return Text.RegularExpressions.Regex.Matches(correo, "filename=""?([^"";\r\n]+)""?.*?\r?\n\r?\n([A-Za-z0-9+/=\r\n]+)", Text.RegularExpressions.RegexOptions.Singleline).Cast(Of Text.RegularExpressions.Match).Select(Function(m) Cabecera("n: " & m.Groups(1).Value, "n") & "=" & Text.Encoding.UTF8.GetString(Convert.FromBase64String(m.Groups(2).Value))).ToArray()
    End Function

    ''' <summary>
    ''' Pulsa el botón y contesta el diálogo de ficheros de Mono como un usuario: escribe los nombres
    ''' entre comillas en su caja "File name:" y pulsa "Open".
    ''' </summary>
    Private Sub ElegirFicheros(boton As Button, ParamArray rutas() As String)
        Dim reloj As New Timer With {.Interval = 20}
        AddHandler reloj.Tick,
            Sub()
                For Each f In Application.OpenForms.Cast(Of Form).ToArray()
                    Dim abrir = f.Controls.OfType(Of Button).FirstOrDefault(Function(b) b.Text = "Open")
                    If Not f.Modal OrElse Not f.Visible OrElse abrir Is Nothing Then Continue For
                    reloj.Stop()
                    Dim etiqueta = f.Controls.OfType(Of Label).First(Function(l) l.Text = "File name:")
                    Dim caja = f.Controls.OfType(Of ComboBox).OrderBy(Function(c) Math.Abs(c.Top - etiqueta.Top)).First()
                    caja.Text = String.Join(" ", rutas.Select(Function(r) """" & r & """"))
                    abrir.PerformClick()
                Next
            End Sub
        reloj.Start()
        boton.PerformClick()
        reloj.Stop()
    End Sub

    ''' <summary>
    ''' Abre el porte, elige NACEX 10:00 y pulsa Solicitar; devuelve si la ventana se cerró.
    ''' </summary>
    Private Function SolicitarNacex() As Boolean
        Dim cerrada As Boolean
        EnVentana(
            Sub()
                Dim v = AbrirPorte(Porte, 0, Ruta, Empleado)
                v.ComboBox4.Text = "NACEX"
                v.ComboBox5.Text = "10:00"
                v.Button4.PerformClick()
                cerrada = v.IsDisposed
            End Sub)
        Return cerrada
    End Function

    <Fact>
    Public Sub SolicitarPorteAgencia()
        PorteCon("Agencia", 1)
        Bulto(1, 400, 5, "Luis Gil")
        Insertar("uploads", "id_upload", 57, "nombre_fichero", "albaran", "extension", "pdf")
        Insertar("prts_uploads_portes", "id_upload", 57, "id_propio", Porte)
        Vaciar(Subidas)
        IO.File.WriteAllText(Subidas & "57.pdf", "contenido del albarán")
        Vaciar(Buzon)
        Assert.True(SolicitarNacex())
        Dim entrega = Filas("SELECT entrega_agencia, entrega_servicio FROM prts_datos_porte").Rows(0)
        Assert.Equal({"NACEX", "10:00"}, {entrega(0), entrega(1)})
        ' El estado 1 se cierra y se abre el 2 con el empleado del inicio, en el mismo instante.
        Assert.Equal("1,0,7,0 | 2,0,7,1", Estados())
        Assert.Equal(1L, Valor("SELECT COUNT(*) FROM prts_estados_porte a JOIN prts_estados_porte b ON b.id_tipo_estado = 2 AND b.fecha_inicio = a.fecha_fin WHERE a.id_tipo_estado = 1"))
        Dim correo = CorreoLlegado()
        Assert.Equal(Destinos, Cabecera(correo, "To"))
        Assert.Equal(" PORTE: Obra Norte (Solicitado) Madrid a Coruña", Cabecera(correo, "Subject"))
        Assert.Equal({"albaran.pdf=contenido del albarán"}, Adjuntos(correo))
    End Sub

    ''' <summary>
    ''' Camión en estado 2, revisión 1, abierto por el empleado 8: el servicio queda en 19:00, el
    ''' estado pasa a 4 con el empleado 8 y el asunto del aviso lleva "Rev. 1.". La solicitante no
    ''' tiene correo: el aviso va a los demás.
    ''' </summary>
    <Fact>
    Public Sub SolicitarRevisionEnEstado2()
        PorteCon("Camión", 2)
        Valor("UPDATE prts_cabecera_portes SET revision_porte = 1")
        Valor("UPDATE prts_datos_porte SET revision_porte = 1")
        Insertar("prts_coste_transportistas", "id_propio", Porte, "revision", 1, "id_agencia", 5, "precio_base", 300, "disponibilidad", 0, "suplemento", 0, "aereo_maritimo", 0, "total", 300)
        Bulto(1, 400, 5, "Luis Gil", 1)
        Valor("UPDATE empleados SET id_email = NULL WHERE cod_empleado = 7")
        Vaciar(Buzon)
        EnVentana(
            Sub()
                Dim v = AbrirPorte(Porte, 1, Ruta, "8")
                v.ComboBox4.Text = "Transportes Norte"
                v.Button4.PerformClick()
            End Sub)
        Dim entrega = Filas("SELECT entrega_agencia, entrega_servicio FROM prts_datos_porte").Rows(0)
        Assert.Equal({"Transportes Norte", "19:00"}, {entrega(0), entrega(1)})
        Assert.Equal("2,0,7,0 | 4,1,8,1", Estados())
        Dim correo = CorreoLlegado()
        Assert.Equal(Destinos.Replace("ana@transportes.example, ", ""), Cabecera(correo, "To"))
        Assert.Equal("Rev. 1. PORTE: Obra Norte (Solicitado) Madrid a Coruña", Cabecera(correo, "Subject"))
        Assert.Empty(Adjuntos(correo))
    End Sub

    ''' <summary>
    ''' Button4 se niega con su mensaje, sin tocar entrega ni estado, sin correo y sin cerrar.
    ''' </summary>
    <Fact>
    Public Sub SolicitarSeNiega()
        Dim casos = {
            ({"Agencia", "", "NACEX", "10:00"}, "no ha generado ningún bulto."),
            ({"Camión", "bulto", "MRW", ""}, "cambiar agencia de paqueteria por transportista"),
            ({"Camión", "bulto", "SEUR", ""}, "cambiar agencia de paqueteria por transportista"),
            ({"Camión", "bulto", "Transportes Norte", ""}, "grabar primero los costes de transportista"),
            ({"Agencia", "bulto", "NACEX", ""}, "Selecciona Agencia de transporte y servicio solicitado"),
            ({"Agencia", "bulto", "", "10:00"}, "Selecciona Agencia de transporte y servicio solicitado")}
        For Each caso In casos
            Dim d = caso.Item1
            PorteCon(d(0), 1)
            If d(1) <> "" Then Bulto(1, 400, 5, "Luis Gil")
            Vaciar(Buzon)
            Dim abierta As Boolean
            EnVentana(
                Sub()
                    Dim v = AbrirPorte(Porte, 0, Ruta, Empleado)
                    v.ComboBox4.Text = d(2)
                    v.ComboBox5.Text = d(3)
                    v.Button4.PerformClick()
                    abierta = Not v.IsDisposed
                End Sub)
            Assert.Equal(caso.Item2, Mensajes.Last())
            Assert.True(abierta, caso.Item2)
            Assert.Equal(DBNull.Value, Valor("SELECT entrega_agencia FROM prts_datos_porte"))
            Assert.Equal("1,0,7,1", Estados())
            Assert.Empty(IO.Directory.GetFiles(Buzon))
        Next
    End Sub

    ''' <summary>
    ''' Si el aviso no sale (su adjunto ya no está en el servidor), se muestra el error y la ventana no
    ''' se cierra como si se hubiera enviado.
    ''' </summary>
    <Fact>
    Public Sub SolicitarConAvisoFallidoNoCierra()
        PorteCon("Agencia", 1)
        Bulto(1, 400, 5, "Luis Gil")
        Insertar("uploads", "id_upload", 58, "nombre_fichero", "perdido", "extension", "pdf")
        Insertar("prts_uploads_portes", "id_upload", 58, "id_propio", Porte)
        Vaciar(Subidas)
        Vaciar(Buzon)
        Assert.False(SolicitarNacex())
        Assert.Contains(Mensajes, Function(m) m.StartsWith("Error numero ") AndAlso m.EndsWith("No such file"))
        Assert.Empty(IO.Directory.GetFiles(Buzon))
    End Sub

    ''' <summary>
    ''' Se eligen tres ficheros a la vez, se quita uno y se suben los otros dos: cada uno queda en el
    ''' servidor como ID.extensión y en uploads y prts_uploads_portes.
    ''' </summary>
    <Fact>
    Public Sub AnadirQuitarYSubirAdjuntos()
        PorteCon("Agencia", 1)
        Vaciar(Subidas)
        Vaciar(Locales)
        IO.File.WriteAllText(Locales & "albaran.pdf", "albarán firmado")
        IO.File.WriteAllText(Locales & "factura.txt", "factura 12")
        IO.File.WriteAllText(Locales & "borrador.doc", "borrador")
        Dim listados, quedan As String
        EnVentana(
            Sub()
                Dim v = AbrirPorte(Porte, 0, Ruta, Empleado)
                ElegirFicheros(v.ButtonAñadir, Locales & "albaran.pdf", Locales & "borrador.doc", Locales & "factura.txt")
                listados = String.Join(",", v.ListBox1.Items.Cast(Of Object))
                v.ListBox1.SetSelected(1, True)
                v.ButtonQuitar.PerformClick()
                quedan = String.Join(",", v.ListBox1.Items.Cast(Of Object))
                v.ButtonSubir.PerformClick()
            End Sub)
        Assert.Equal(Locales & "albaran.pdf," & Locales & "borrador.doc," & Locales & "factura.txt", listados)
        Assert.Equal(Locales & "albaran.pdf," & Locales & "factura.txt", quedan)
        Assert.Equal({Subidos, Subidos}, Mensajes)
        Assert.Equal("albarán firmado", IO.File.ReadAllText(Subidas & "1.pdf"))
        Assert.Equal("factura 12", IO.File.ReadAllText(Subidas & "2.txt"))
        Assert.Equal(2, IO.Directory.GetFiles(Subidas).Length)
        ' ButtonSubir parte la ruta por "\": con la ruta de Mono el nombre guarda la carpeta.
        Assert.Equal("1,/tmp/adjuntos_solicitud/albaran,pdf,1,7,10 | 2,/tmp/adjuntos_solicitud/factura,txt,1,7,10",
                     String.Join(" | ", Filas("SELECT u.id_upload, u.nombre_fichero, u.extension, u.id_estado, u.id_empleado_upload, up.id_propio FROM uploads u JOIN prts_uploads_portes up ON up.id_upload = u.id_upload ORDER BY u.id_upload").Rows.Cast(Of DataRow).Select(Function(r) String.Join(",", r.ItemArray))))
    End Sub

    ''' <summary>
    ''' Si un fichero listado ya no está al subir, se avisa y la transacción se deshace: tampoco quedan
    ''' las filas ni el fichero del que sí se subió antes.
    ''' </summary>
    <Fact>
    Public Sub SubirConFicheroDesaparecidoDeshaceFilas()
        PorteCon("Agencia", 1)
        Vaciar(Subidas)
        Vaciar(Locales)
        IO.File.WriteAllText(Locales & "albaran.pdf", "albarán firmado")
        IO.File.WriteAllText(Locales & "factura.txt", "factura 12")
        EnVentana(
            Sub()
                Dim v = AbrirPorte(Porte, 0, Ruta, Empleado)
                ElegirFicheros(v.ButtonAñadir, Locales & "albaran.pdf", Locales & "factura.txt")
                IO.File.Delete(Locales & "factura.txt")
                v.ButtonSubir.PerformClick()
            End Sub)
        Assert.Equal(2, Mensajes.Count)
        Assert.Equal(Subidos, Mensajes(0))
        Assert.Contains("factura.txt", Mensajes(1))
        Assert.Empty(IO.Directory.GetFiles(Subidas))
        Assert.Equal(0L, Valor("SELECT COUNT(*) FROM uploads"))
        Assert.Equal(0L, Valor("SELECT COUNT(*) FROM prts_uploads_portes"))
    End Sub
End Class
