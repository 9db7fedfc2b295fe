''' <summary>
''' Los bultos del porte: añadir, repartir el coste por asunto, borrar, ver un bulto, costes de
''' transportista, bultos rápidos y la lista de espera.
''' </summary>
Public Class BultosTests
    ''' <summary>
    ''' Invariant culture makes Lista print decimals with a point, so expected strings such as
    ''' 3000.00 hold on any machine culture, while the form's own boxes still show commas.
    ''' </summary>
    Private Shared ReadOnly Inv As Globalization.CultureInfo = Globalization.CultureInfo.InvariantCulture

    ''' <summary>
    ''' Las filas de una consulta como texto invariable: columnas con "|", filas con ";".
    ''' </summary>
    Private Shared Function Lista(sql As String) As String
        ' Each row's values are converted with the invariant culture and joined with "|", and rows
        ' are joined with ";". An empty result gives an empty string, and a NULL column gives an
        ' empty field, so a row of two NULLs reads as "|".
        Return String.Join(";", Filas(sql).Rows.Cast(Of DataRow).Select(Function(f) String.Join("|", f.ItemArray.Select(Function(x) Convert.ToString(x, Inv)))))
    End Function

    ''' <summary>
    ''' Un bulto del porte de prueba ya guardado (Madrid a Coruña), con su reparto al asunto 1.
    ''' </summary>
    Private Shared Sub BultoGuardado(orden As Integer, largo As Integer, peso As Integer, persona As String)
        ' The reparto row uses orden as id_bulto, so it only points at the new bulto while bultos
        ' are stored as 1, 2, 3 on a freshly filled base, as the id_bulto asserts in these tests
        ' expect.
        Bulto(orden, largo, peso, persona)
        Insertar("prts_porcentajecostebulto", "id_bulto", orden, "id_asunto", 1, "porcentaje", 100)
    End Sub

    ''' <summary>
    ''' Hace clic en la rejilla: la fila actual pasa a la dada y se lanza el evento Click real.
    ''' </summary>
    Private Shared Sub ClicEnFila(v As Bultos, fila As Integer)
        ' Column 1 is made current because the click handler reads the current row. That column
        ' shows the bulto's order: after a deletion, the row for bulto 3 shows 2 there.
        v.DataGridView1.CurrentCell = v.DataGridView1.Rows(fila).Cells(1)
        ' DataGridView has no PerformClick, and OnClick is protected on Control, so reflection
        ' calls it to raise Click as a mouse click would.
        GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(v.DataGridView1, {EventArgs.Empty})
        ' Pumping the message loop lets anything the handler queued finish before the caller
        ' asserts.
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Las filas de reparto de GroupBox1 como "asunto porcentaje", en orden vertical.
    ''' </summary>
    Private Shared Function Reparto(v As Bultos) As String
        ' Each sub-GroupBox is one asunto row, sorted by Top so rows read top to bottom. The fixed
        ' row sits at Top 20, and added rows follow every 45 pixels at 65, 110 and 155. An added
        ' row with no asunto chosen shows two spaces.
        Return String.Join(";", v.GroupBox1.Controls.OfType(Of GroupBox).OrderBy(Function(g) g.Top).Select(
            Function(g) g.Top & " " & g.Controls.OfType(Of ComboBox).First().Text & " " & g.Controls.OfType(Of TextBox).First().Text))
    End Function

    <Fact>
    Public Sub AñadirBultoGuardaFilaCostesRepartoYRejilla()
        ' The porte's asunto 1 fills the fixed reparto row, and its route gives origin 1,
        ' destination 2 and destination contact employee 8.
        PorteCon("Agencia", 1)
        EnVentana(
            Sub()
                Dim v = AbrirPorte(Porte, 0, Ruta, Empleado)
                ' A fixed date keeps the stored date columns deterministic.
                v.DateTimePicker1.Value = New DateTime(2026, 12, 16)
                v.RadioButtonCajaBultos.Checked = True
                ' The sides 1200 + 1000 + 800 mm give dimensiones 3000.00, and 1.2 × 1.0 × 0.8 m
                ' gives volumen 0.960 in the row asserted below.
                v.TextBox4.Text = "1200" : v.TextBox5.Text = "1000" : v.TextBox6.Text = "800" : v.TextBox8.Text = "30"
                ' Comma decimals are typed as a user would. They are stored with a point as 12.50,
                ' 7.00 and 3.00 in the three price columns of the bulto row.
                v.TextBox11.Text = "12,5" : v.TextBox53.Text = "7" : v.TextBox52.Text = "3"
                ' The one text fills both medios_carga and medios_descarga.
                v.TextBox9.Text = "Grúa d'obra"
                v.Button1.PerformClick()

                ' PersonaDestino is the route's destination contact, and clasificacion is copied
                ' from the porte header.
                Assert.Equal("10|0|5|1|2|1200|1000|800|30|3000.00|0.960|Caja|Sí|No|No|Grúa d'obra|Grúa d'obra|No aplica|Correcto|No aplica|1|Materiales|12.50|7.00|3.00|Luis Gil",
                             Lista("SELECT id_porte_cabecera, revision_porte, id_ruta, origen, destino, largo, alto, ancho, peso, dimensiones, volumen, tipo_bulto, apilable, fragil, documentacion, medios_carga, medios_descarga, aereo_maritimo, paletizado, tipo_contenedor, orden_bulto, clasificacion, MRW_0830pb, SEUR_0830snpal, SEUR_1000snpal, PersonaDestino FROM prts_bultos"))
                ' Una fila de coste por caja: MRW 30, SEUR 36, NACEX 9 y TNT 16.
                Assert.Equal("1|30;2|36;3|9;4|16", Lista("SELECT id_agencia, COUNT(*) FROM prts_coste_bulto_ag WHERE id_propio=10 AND revision=0 AND id_bulto=1 GROUP BY id_agencia ORDER BY id_agencia"))
                ' The typed 12,5 also becomes agency 1's 08:30 'Precio base' cost row.
                Assert.Equal("12.5", Valor("SELECT importe FROM prts_coste_bulto_ag WHERE id_agencia='1' AND servicio='08:30' AND concepto='Precio base'"))
                ' TextBox52 likewise becomes agency 2's 10:00 'No paletizado' cost row.
                Assert.Equal("3", Valor("SELECT importe FROM prts_coste_bulto_ag WHERE id_agencia='2' AND servicio='10:00' AND concepto='No paletizado'"))
                ' With no added asunto rows, the whole cost goes 100 % to the porte's asunto 1.
                Assert.Equal("1|1|100", Lista("SELECT id_bulto, id_asunto, porcentaje FROM prts_porcentajecostebulto"))
                ' TextBox3 holds the count of the porte's bultos.
                Assert.Equal("1", v.TextBox3.Text)
                Assert.Equal(1, v.DataGridView1.Item(1, 0).Value)
                Assert.Equal(1, v.DataGridView1.Item(18, 0).Value)
                ' An empty Mensajes list means the action raised no dialog.
                Assert.Empty(Mensajes)
            End Sub)
    End Sub

    <Fact>
    Public Sub BultosEnEsperaSeUnenAlAñadir()
        PorteCon("Agencia", 1)
        ' This 'NO' waiting row is attached to the new bulto: it gets id_bulto 1 and the send
        ' date, and it creates no bulto of its own.
        Insertar("prts_bulto_espera", "id_porte_propio", Porte, "revision", 0, "bulto_independiente", "NO")
        ' This 'SI' waiting row becomes a separate bulto 2 and copies its measures, types,
        ' handling and classification. Contact 100 is the external contact, and asunto 2 becomes
        ' its 100 % reparto.
        Insertar("prts_bulto_espera", "id_porte_propio", Porte, "revision", 0, "bulto_independiente", "SI", "origen", 1, "destino", 2,
                 "largo", 300, "alto", 200, "ancho", 100, "peso", 15, "tipo_bulto", "Sobre", "apilable", "No", "fragil", "Sí",
                 "persona_contacto_destino", 100, "asunto", 2, "clasificacion", "Correspondencia", "medios_carga", "Grúa", "medios_descarga", "Carretilla")
        ' This row is for revision 1, not the opened revision 0, so it keeps a NULL id_bulto and a
        ' NULL date.
        Insertar("prts_bulto_espera", "id_porte_propio", Porte, "revision", 1, "bulto_independiente", "NO")
        EnVentana(
            Sub()
                Dim v = AbrirPorte(Porte, 0, Ruta, Empleado)
                v.DateTimePicker1.Value = New DateTime(2026, 12, 16)
                v.RadioButtonCajaBultos.Checked = True
                v.TextBox4.Text = "1200" : v.TextBox5.Text = "1000" : v.TextBox6.Text = "800" : v.TextBox8.Text = "30"
                v.Button1.PerformClick()

                Assert.Equal("1|1200|Caja|Sí|No|Materiales|Luis Gil;2|300|Sobre|No|Sí|Correspondencia|Cliente Externo",
                             Lista("SELECT orden_bulto, largo, tipo_bulto, apilable, fragil, clasificacion, PersonaDestino FROM prts_bultos ORDER BY id_bulto"))
                Assert.Equal("Grúa|Carretilla|200|100|15", Lista("SELECT medios_carga, medios_descarga, alto, ancho, peso FROM prts_bultos WHERE id_bulto=2"))
                Assert.Equal("1|1|100;2|2|100", Lista("SELECT id_bulto, id_asunto, porcentaje FROM prts_porcentajecostebulto ORDER BY id"))
                ' The trailing "|" is the revision-1 row with both columns NULL.
                Assert.Equal("1|2026-12-16;2|2026-12-16;|", Lista("SELECT id_bulto, DATE_FORMAT(fecha_envio, '%Y-%m-%d') FROM prts_bulto_espera ORDER BY id_bulto_espera"))
                ' The 91 cost rows are 30 + 36 + 9 + 16, the same set a caja added from the form
                ' gets.
                Assert.Equal(91, CInt(Valor("SELECT COUNT(*) FROM prts_coste_bulto_ag WHERE id_bulto=2")))
                Assert.Equal("2", v.TextBox3.Text)
                ' The -1 leaves out the grid's extra row.
                Assert.Equal(2, v.DataGridView1.Rows.Count - 1)
                ' Otro bulto del mismo porte no vuelve a unir ni a copiar los que ya se unieron.
                v.Button1.PerformClick()
                Assert.Equal("1;2;3", Lista("SELECT orden_bulto FROM prts_bultos ORDER BY id_bulto"))
                ' The waiting rows keep ids 1 and 2, and the revision-1 row stays NULL, so joined
                ' rows are not picked up again.
                Assert.Equal("1;2;", Lista("SELECT id_bulto FROM prts_bulto_espera ORDER BY id_bulto_espera"))
                Assert.Empty(Mensajes)
            End Sub)
    End Sub

    <Fact>
    Public Sub RepartoPorAsuntoAñadeQuitaYSuma()
        PorteCon("Agencia", 1)
        EnVentana(
            Sub()
                Dim v = AbrirPorte(Porte, 0, Ruta, Empleado)
                ' Each Button3 click adds an asunto row 45 pixels lower. With three rows, each
                ' added row gets Int(100 / 3) = 33 and the fixed row keeps 100 - 66 = 34.
                v.Button3.PerformClick()
                v.Button3.PerformClick()
                Assert.Equal("20 Obra Norte 34;65  33;110  33", Reparto(v))
                Dim primera = v.GroupBox1.Controls.OfType(Of GroupBox).First(Function(g) g.Top = 65)
                ' The button inside the row at 65 removes it. The row below moves up to 65 and
                ' keeps its 33, and the fixed row becomes 100 - 33 = 67 without re-spreading.
                primera.Controls.OfType(Of Button).First().PerformClick()
                Assert.Equal("20 Obra Norte 67;65  33", Reparto(v))
                Dim caja = v.GroupBox1.Controls.OfType(Of GroupBox).First(Function(g) g.Top = 65).Controls.OfType(Of TextBox).First()
                ' Typing in an added row recomputes the fixed row as the rest: 100 - 40 = 60.
                caja.Text = "40"
                Assert.Equal("20 Obra Norte 60;65  40", Reparto(v))
                ' Al subir la primera caja, la que pasa de 99 es la siguiente, y es la que se recorta.
                v.Button3.PerformClick()
                ' Only added rows (Top above 20) are taken, in display order.
                Dim cajas = v.GroupBox1.Controls.OfType(Of GroupBox).Where(Function(g) g.Top > 20).OrderBy(Function(g) g.Top).Select(Function(g) g.Controls.OfType(Of TextBox).First()).ToList()
                cajas(0).Text = "60" : cajas(1).Text = "30" : cajas(0).Text = "80"
                ' After 60 and 30 the sum is 90. Raising the first box to 80 makes 110, so the
                ' second is cut to 99 - 80 = 19 and the fixed row keeps 100 - 80 - 19 = 1.
                Assert.Equal("20 Obra Norte 1;65  80;110  19", Reparto(v))
                Assert.Empty(Mensajes)
            End Sub)
    End Sub

    ''' <summary>
    ''' contarasunt da Int(100 / filas) a cada fila añadida y el resto a TextBox2; sumarporcent
    ''' pone a 0 una caja de más de 99 y recorta la que pasa la suma de 99.
    ''' </summary>
    <Theory>
    <InlineData(1, "", "20 Obra Norte 50;65  50")>
    <InlineData(3, "", "20 Obra Norte 25;65  25;110  25;155  25")>
    <InlineData(1, "150", "20 Obra Norte 100;65  0")>
    <InlineData(2, "60 50", "20 Obra Norte 1;65  60;110  39")>
    Public Sub PorcentajesSeRepartenYNoPasanDe100(filas As Integer, escritos As String, esperado As String)
        PorteCon("Agencia", 1)
        EnVentana(
            Sub()
                Dim v = AbrirPorte(Porte, 0, Ruta, Empleado)
                ' Clicking filas times gives filas + 1 rows: one click splits 50/50, and three
                ' clicks give 25 each.
                For i = 1 To filas
                    v.Button3.PerformClick()
                Next
                ' GroupBox9 is the fixed row, so cajas holds only the added rows' boxes.
                Dim cajas = v.GroupBox1.Controls.OfType(Of GroupBox).Where(Function(g) g.Name <> "GroupBox9").OrderBy(Function(g) g.Top).Select(Function(g) g.Controls.OfType(Of TextBox).First()).ToList()
                Dim valores = escritos.Split({" "c}, StringSplitOptions.RemoveEmptyEntries)
                ' For "150", the value is over 99, so its box drops to 0 and the fixed row returns
                ' to 100. For "60 50", the sum is 110, so the second box is cut to 39 and the
                ' fixed row gets 1.
                For i = 0 To valores.Length - 1
                    cajas(i).Text = valores(i)
                Next
                Assert.Equal(esperado, Reparto(v))
            End Sub)
    End Sub

    <Fact>
    Public Sub BorrarBultosMarcadosRenumeraYCuenta()
        PorteCon("Agencia", 1)
        For i = 1 To 3
            ' The three bultos are 1000, 2000 and 3000 mm long, each with an agency-1 19:00
            ' 'Precio base' of 1.00, 2.00 or 3.00.
            BultoGuardado(i, 1000 * i, 10 * i, "Luis Gil")
            Insertar("prts_coste_bulto_ag", "id_propio", Porte, "revision", 0, "id_bulto", i, "id_agencia", "1", "servicio", "19:00", "concepto", "Precio base", "importe", i & ".00")
        Next
        EnVentana(
            Sub()
                Dim v = AbrirPorte(Porte, 0, Ruta, Empleado)
                ' Column 0 is the mark checkbox, and grid row 1 is bulto 2.
                v.DataGridView1.Rows(1).Cells(0).Value = True
                ' Button5 deletes marked bultos together with their reparto and cost rows, then
                ' renumbers the rest, so bulto 3 moves to order 2.
                v.Button5.PerformClick()
                Assert.Equal("1|1|1000;3|2|3000", Lista("SELECT id_bulto, orden_bulto, largo FROM prts_bultos ORDER BY id_bulto"))
                Assert.Equal("1;3", Lista("SELECT id_bulto FROM prts_porcentajecostebulto ORDER BY id_bulto"))
                Assert.Equal("1;3", Lista("SELECT id_bulto FROM prts_coste_bulto_ag ORDER BY id_bulto"))
                ' Al salir de la rejilla el total de MRW 19:00 es el de los bultos que quedan.
                v.Activate()
                v.DataGridView1.Focus()
                Application.DoEvents()
                v.TextBox4.Focus()
                Application.DoEvents()
                ' The total is 1.00 + 3.00 from the remaining bultos 1 and 3; bulto 2's 2.00 is
                ' gone.
                Assert.Equal("4,00", v.TextBox15.Text)
                Assert.Equal("2", v.TextBox3.Text)
                Assert.Equal(2, v.DataGridView1.Rows.Count - 1)
                ' Row 1 now shows bulto 3 with its new order 2.
                Assert.Equal(2, v.DataGridView1.Item(1, 1).Value)
                Assert.Empty(Mensajes)
            End Sub)
    End Sub

    ''' <summary>
    ''' Sin marcas no se borra nada; al borrar los primeros, los que quedan empiezan en 1.
    ''' </summary>
    <Theory>
    <InlineData("", "1|1;2|2;3|3", "3")>
    <InlineData("0 1", "3|1", "1")>
    Public Sub BorrarRenumeraLosQueQuedan(marcadas As String, esperado As String, cuenta As String)
        PorteCon("Agencia", 1)
        For i = 1 To 3
            BultoGuardado(i, 1000 * i, 10 * i, "Luis Gil")
        Next
        EnVentana(
            Sub()
                Dim v = AbrirPorte(Porte, 0, Ruta, Empleado)
                ' Marks are grid row indexes: "0 1" removes bultos 1 and 2 and leaves bulto 3
                ' renumbered to 1.
                For Each m In marcadas.Split({" "c}, StringSplitOptions.RemoveEmptyEntries)
                    v.DataGridView1.Rows(CInt(m)).Cells(0).Value = True
                Next
                v.Button5.PerformClick()
                Assert.Equal(esperado, Lista("SELECT id_bulto, orden_bulto FROM prts_bultos ORDER BY id_bulto"))
                ' There is one reparto row per surviving bulto, since BultoGuardado gives each
                ' bulto a single row.
                Assert.Equal(esperado.Split(";"c).Count, CInt(Valor("SELECT COUNT(*) FROM prts_porcentajecostebulto")))
                Assert.Equal(cuenta, v.TextBox3.Text)
            End Sub)
    End Sub

    <Fact>
    Public Sub ClicEnBultoMuestraSusDatos()
        PorteCon("Agencia", 1)
        BultoGuardado(1, 1000, 10, "Luis Gil")
        BultoGuardado(2, 2000, 20, "Cliente Externo")
        ' Bulto 2's reparto becomes 60 % to asunto 1 plus 40 % to asunto 2, so clicking it has to
        ' build one added row.
        Valor("UPDATE prts_porcentajecostebulto SET porcentaje=60 WHERE id_bulto=2")
        Insertar("prts_porcentajecostebulto", "id_bulto", 2, "id_asunto", 2, "porcentaje", 40)
        ' Bulto 1 has only an 08:30 base of 99. Bulto 2 has a base of 12.5 plus agency 2's 13:30
        ' 'Fijo' of 4.25.
        For Each c In {New Object() {1, "1", "08:30", "Precio base", "99"}, New Object() {2, "1", "08:30", "Precio base", "12.5"}, New Object() {2, "2", "13:30", "Fijo", "4.25"}}
            Insertar("prts_coste_bulto_ag", "id_propio", Porte, "revision", 0, "id_bulto", c(0), "id_agencia", c(1), "servicio", c(2), "concepto", c(3), "importe", c(4))
        Next
        EnVentana(
            Sub()
                Dim v = AbrirPorte(Porte, 0, Ruta, Empleado)
                ClicEnFila(v, 1)
                ' Both values come from bulto 2's own cost rows, not from bulto 1's.
                Assert.Equal("12.5|4.25", v.TextBox11.Text & "|" & v.TextBox66.Text)
                ' Alto 500 and ancho 400 are the fixed values Datos.Bulto stores.
                Assert.Equal("2000|500|400|20", String.Join("|", v.TextBox4.Text, v.TextBox5.Text, v.TextBox6.Text, v.TextBox8.Text))
                Assert.Equal("Almacén Madrid|Almacén Coruña|Cliente Externo", String.Join("|", v.ComboBox1.Text, v.ComboBox2.Text, v.ComboBox3.Text))
                Assert.Equal("20 Obra Norte 60;65 Obra Sur 40", Reparto(v))
                ClicEnFila(v, 0)
                ' Clicking bulto 1 drops back to a single 100 % row and resets the 'Fijo' box to
                ' 0.00, because that bulto has no such cost.
                Assert.Equal("20 Obra Norte 100|99|0.00|1000", Reparto(v) & "|" & v.TextBox11.Text & "|" & v.TextBox66.Text & "|" & v.TextBox4.Text)
                Assert.Empty(Mensajes)
            End Sub)
    End Sub

    <Fact>
    Public Sub GrabarCostesTransportistaYRecuperarlos()
        PorteCon("Camión", 1)
        EnVentana(
            Sub()
                Dim v = AbrirPorte(Porte, 0, Ruta, Empleado)
                ' SelectedValue 5 is the fifth agency Maestros inserts, which the reload below
                ' shows by name.
                v.ComboBox6.SelectedValue = 5
                ' "1.100,50" uses a thousands point and a decimal comma and is stored as 1100.50.
                ' TextBox76, left empty, is stored as 0.00.
                v.TextBox79.Text = "1.100,50" : v.TextBox78.Text = "20" : v.TextBox77.Text = "5" : v.TextBox80.Text = "1125,5"
                v.Button8.PerformClick()
                Assert.Equal("5|1100.50|20.00|5.00|0.00|1125.50", Lista("SELECT id_agencia, precio_base, disponibilidad, suplemento, aereo_maritimo, total FROM prts_coste_transportistas WHERE id_propio=10 AND revision=0"))
                ' Closing and reopening proves the saved row is read back, shown in comma form
                ' without trailing zeros.
                v.Close()
                Dim w = AbrirPorte(Porte, 0, Ruta, Empleado)
                Assert.Equal("Transportes Norte|1100,5|20|5|0|1125,5", String.Join("|", w.ComboBox6.Text, w.TextBox79.Text, w.TextBox78.Text, w.TextBox77.Text, w.TextBox76.Text, w.TextBox80.Text))
                Assert.Empty(Mensajes)
            End Sub)
    End Sub

    <Fact>
    Public Sub CosteTransportistaExistenteSeActualiza()
        PorteCon("Camión", 1)
        Insertar("prts_coste_transportistas", "id_propio", Porte, "revision", 0, "id_agencia", 5, "precio_base", 100, "disponibilidad", 0, "suplemento", 0, "aereo_maritimo", 0, "total", 100)
        ' The same agency also has a revision-1 row, to check that only the opened revision is
        ' touched.
        Insertar("prts_coste_transportistas", "id_propio", Porte, "revision", 1, "id_agencia", 5, "precio_base", 1, "disponibilidad", 0, "suplemento", 0, "aereo_maritimo", 0, "total", 1)
        EnVentana(
            Sub()
                Dim v = AbrirPorte(Porte, 0, Ruta, Empleado)
                ' The agency name shows the revision-0 row was loaded on opening.
                Assert.Equal("Transportes Norte", v.ComboBox6.Text)
                v.TextBox79.Text = "180" : v.TextBox80.Text = "180"
                ' Button8 updates the existing revision-0 row in place instead of adding another,
                ' and leaves revision 1 as it was.
                v.Button8.PerformClick()
                Assert.Equal("0|5|180.00|180.00;1|5|1.00|1.00", Lista("SELECT revision, id_agencia, precio_base, total FROM prts_coste_transportistas ORDER BY revision"))
            End Sub)
    End Sub

    ''' <summary>
    ''' Cada botón rápido añade sus bultos como Button1 (tipo largo alto ancho peso contenedor) y
    ''' graba el coste del transportista 6 donde pulsa Button8.
    ''' </summary>
    <Theory>
    <InlineData("Button9", "", "Sobre 235 175 10 1 No aplica", "", "")>
    <InlineData("Button10", "250", "Palet 1200 1000 800 250 No aplica", "", "")>
    <InlineData("Button10", "0", "", "", "valor no permitido")>
    <InlineData("Button11", "", "Paquete 5898 2393 2352 1000 20 pies", "6", "")>
    <InlineData("Button12", "1", "Palet 6000 2600 2450 1000 40 pies", "6", "")>
    <InlineData("Button13", "0 2 300 400", "Palet 1200 1000 800 300 No aplica;Palet 1200 1000 800 400 No aplica", "", "")>
    <InlineData("Button14", "", "Paquete 12032 2698 2352 1000 40 pies", "6", "")>
    <InlineData("Button15", "1 500", "Palet 5898 2393 2352 1000 40 pies;Palet 1200 1000 800 500 40 pies", "6", "")>
    Public Sub BultosRapidos(boton As String, respuestas As String, bultos As String, agencia As String, mensaje As String)
        PorteCon("Camión", 1)
        ' This gives the porte's origin 28 and destination province 15 a zone row for every
        ' agency.
        Insertar("prts_zonas_envio", "origen", 28, "provincia", "A Coruña", "cod_provincia", 15, "tipo_mrw", "Z2", "tipo_seur", "Z2", "tipo_nacex", "Z2", "tipo_tnt", "Z2")
        EnVentana(
            Sub()
                Dim v = AbrirPorte(Porte, 0, Ruta, Empleado)
                ' Answers are queued before the click and consumed by the prompts the button
                ' raises. A rejected value, such as 0 for Button10, yields the warning and no
                ' bulto.
                Responder(respuestas.Split({" "c}, StringSplitOptions.RemoveEmptyEntries))
                CType(v.GroupBox13.Controls(boton), Button).PerformClick()
                ' CONCAT_WS joins the columns with spaces, and no bulto gives an empty string.
                Assert.Equal(bultos, Lista("SELECT CONCAT_WS(' ', tipo_bulto, largo, alto, ancho, peso, tipo_contenedor) FROM prts_bultos ORDER BY id_bulto"))
                ' Container buttons record carrier 6 for revision 0; the others record no carrier.
                Assert.Equal(agencia, Lista("SELECT id_agencia FROM prts_coste_transportistas WHERE id_propio=10 AND revision=0"))
                ' Prompts starting with "Introduce" or "Elige" are dropped so only warnings
                ' remain.
                Assert.Equal(mensaje, String.Join("/", Mensajes.Where(Function(m) Not m.StartsWith("Introduce") AndAlso Not m.StartsWith("Elige"))))
            End Sub)
    End Sub

    ''' <summary>
    ''' En el modo de espera: Sí guarda el bulto dentro de otro ('NO'), No como independiente
    ''' ('SI'), Cancelar nada; con un dato vacío se rechaza sin preguntar.
    ''' </summary>
    <Theory>
    <InlineData("Yes", "30", "1|2|300|200|100|30|600|Caja|Sí|No|7|8|2|2026-12-16|30.25|NO|Materiales|Grúa|Grúa", "Este paquete sera incluido dentro de otro bulto")>
    <InlineData("No", "30", "1|2|300|200|100|30|600|Caja|Sí|No|7|8|2|2026-12-16|30.25|SI|Materiales|Grúa|Grúa", "Este paquete será enviado como un bulto independiente")>
    <InlineData("Cancel", "30", "", "El bulto no se ha generado")>
    <InlineData("Yes", "", "", "Revise los datos, hay datos necesarios sin rellenar")>
    Public Sub BultoALaListaDeEspera(respuesta As String, peso As String, esperado As String, aviso As String)
        ' Only master data is loaded, since the waiting list is filled without a porte.
        Maestros()
        EnVentana(
            Sub()
                Dim v = AbrirEspera(Empleado)
                ' In the saved row, origin is 1, destination 2, destination contact 8 and asunto
                ' 2. persona_contacto_origen is 7, the employee passed to AbrirEspera.
                v.ComboBox1.Text = "Almacén Madrid"
                v.ComboBox2.Text = "Almacén Coruña"
                v.ComboBox3.Text = "Luis Gil"
                v.ComboBoxAsuntoDatosGenerales.Text = "Obra Sur"
                ' dimensiones 600 is 300 + 200 + 100. The case with an empty weight is the one
                ' that gets rejected.
                v.TextBox4.Text = "300" : v.TextBox5.Text = "200" : v.TextBox6.Text = "100" : v.TextBox8.Text = peso
                v.TextBox9.Text = "Grúa"
                v.RadioButtonCajaBultos.Checked = True
                v.RadioButtonMaterialesDatosGenerales.Checked = True
                v.DateTimePicker1.Value = New DateTime(2026, 12, 16)
                ' El coste estimado es el menor de los precios que hay: el de MRW falta.
                v.TextBox37.Text = "" : v.TextBox42.Text = "45,5" : v.TextBox107.Text = "30,25" : v.TextBox111.Text = "40"
                ' The queued answer decides the outcome: Yes stores 'NO', No stores 'SI' and
                ' Cancel stores nothing. With an empty weight no question is asked, so the answer
                ' goes unused.
                Responder(respuesta)
                v.Button16.PerformClick()
                Assert.Equal(esperado, Lista("SELECT origen, destino, largo, alto, ancho, peso, dimensiones, tipo_bulto, apilable, fragil, persona_contacto_origen, persona_contacto_destino, asunto, DATE_FORMAT(fecha_entrega, '%Y-%m-%d'), coste_estimado, bulto_independiente, clasificacion, medios_carga, medios_descarga FROM prts_bulto_espera"))
                ' The last message is the outcome notice, which follows any earlier question.
                Assert.Equal(aviso, Mensajes.Last())
            End Sub)
    End Sub
End Class
