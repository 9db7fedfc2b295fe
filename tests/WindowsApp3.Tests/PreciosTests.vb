''' <summary>
''' Precios, recargos, comparación con la más barata y precio por km sobre un preciario que
''' escribe cada prueba. El porte va de Madrid (28) a Coruña (15): zonas MRW2, MODULO MEDIO, N2, T2.
''' </summary>
Public Class PreciosTests
    ''' <summary>
    ''' Every price test opens the same porte 10, revision 0, route 5 as employee 7.
    ''' </summary>
    Private Shared Function Abrir() As Bultos
        Return AbrirPorte(Porte, 0, Ruta, Empleado)
    End Function

    Private Shared Sub Base()
        PorteCon("Agencia", 1)
        ' There is one zone row for origin 28 to province 15, and tariff rows must carry the same
        ' zone labels to be found.
        Insertar("prts_zonas_envio", "origen", 28, "provincia", "A Coruña", "cod_provincia", 15, "tipo_mrw", "MRW2", "tipo_seur", "MODULO MEDIO", "tipo_nacex", "N2", "tipo_tnt", "T2")
    End Sub

    ' Una fila del preciario SOLVIREL; Nothing queda NULL.
    Private Shared Sub Tarifa(agencia As String, servicio As String, peso As Object, precio As Decimal, Optional zona As Object = Nothing, Optional dimensiones As Object = Nothing, Optional adicional As Object = Nothing, Optional denominacion As Object = Nothing)
        ' The two-argument If swaps Nothing for DBNull.Value, so unset columns are NULL. The
        ' tariff name is always 'SOLVIREL'.
        Insertar("prts_preciario", "agencia", agencia, "tarifa", "SOLVIREL", "servicio", servicio, "peso", If(peso, DBNull.Value), "precio", precio,
                 "zona", If(zona, DBNull.Value), "dimensiones", If(dimensiones, DBNull.Value), "adicional", If(adicional, DBNull.Value), "denominacion", If(denominacion, DBNull.Value))
    End Sub

    ' Escribe medidas y peso como el usuario y sale de la caja del peso (LostFocus real, por el foco).
    Private Shared Sub Pesar(v As Bultos, peso As String, Optional largo As String = "500", Optional alto As String = "400", Optional ancho As String = "300")
        v.TextBox4.Text = largo : v.TextBox5.Text = alto : v.TextBox6.Text = ancho : v.TextBox8.Text = peso
        ' Activate gives the window focus; without it Focus cannot move, and LostFocus never
        ' fires.
        v.Activate()
        v.TextBox8.Focus()
        Application.DoEvents()
        ' The test fails loudly if focus did not land; otherwise the weight handler would silently
        ' not run.
        Assert.True(v.TextBox8.Focused, "el peso no recibió el foco")
        ' Moving focus to TextBox4 raises LostFocus on the weight box, which is where prices are
        ' computed.
        v.TextBox4.Focus()
        Application.DoEvents()
    End Sub

    ' Pares caja, texto esperado.
    Private Shared Sub Ver(caso As String, ParamArray pares() As Object)
        ' Even items are controls and odd items are the expected texts; an odd-length list would
        ' index past the end.
        For i = 0 To pares.Length - 1 Step 2
            Dim caja As Control = pares(i)
            ' The text is compared exactly, so "0" and "0,00" are different results.
            Assert.True(CStr(pares(i + 1)) = caja.Text, caso & ": " & caja.Name & " = '" & caja.Text & "', se esperaba '" & pares(i + 1) & "'")
        Next
    End Sub

    Private Shared Sub Iguales(caso As String, texto As String, ParamArray cajas() As Control)
        For Each c In cajas
            Ver(caso, c, texto)
        Next
    End Sub

    Private Shared Sub SinMensajes()
        Assert.True(Mensajes.Count = 0, "diálogos inesperados: " & String.Join(" / ", Mensajes))
    End Sub

    <Fact>
    Public Sub PrecioAlSalirDelPeso()
        Base()
        ' Each service gets a 40 kg row in size band 150 and a 5 kg 'adicional' step.
        For Each f In {("08:30", 20D, 2D), ("10:00", 15.5D, 1.5D), ("14:00", 12D, 1D), ("19:00", 10.25D, 0.5D)}
            Tarifa("MRW", f.Item1, 40, f.Item2, dimensiones:=150)
            Tarifa("MRW", f.Item1, 5, f.Item3, adicional:="adicional")
        Next
        For Each f In {("08:30", 30D), ("10:00", 25D), ("13:30", 20D), ("19:00", 18D)}
            Tarifa("SEUR", f.Item1, 45, f.Item2, "MODULO MEDIO")
        Next
        For Each f In {("10:00", 14D, 1.2D, 3D), ("12:00", 16D, 1.4D, 3.5D), ("19:00", 12D, 1.1D, 2.5D)}
            Tarifa("NACEX", f.Item1, 40, f.Item2, "N2")
            Tarifa("NACEX", f.Item1, 5, f.Item3, "N2", adicional:="adicional")
            ' The row with no weight and 'EXCESO' is the oversize charge.
            Tarifa("NACEX", f.Item1, Nothing, f.Item4, "N2", adicional:="EXCESO")
        Next
        For Each f In {("10:00", 21D), ("12:00", 19D), ("19:00", 17D)}
            Tarifa("TNT", f.Item1, 45, f.Item2, "T2", denominacion:="EXPRESS")
        Next
        ' This 'DOMESTIC EXPRESS' row is kept apart from the 'EXPRESS' ones and shows in
        ' TextBox131.
        Tarifa("TNT", "19:00", 45, 16D, "T2", denominacion:="DOMESTIC EXPRESS")
        EnVentana(
            Sub()
                Dim v = Abrir()
                Pesar(v, "45")
                ' 500+400+300 = 1200 mm: banda MRW 150 y exceso NACEX. MRW 45 kg = fila 40 + 1 adicional; 12:00 sin fila.
                Ver("MRW", v.TextBox11, "22", v.TextBox12, "17", v.TextBox13, "0", v.TextBox14, "13", v.TextBox15, "10,75", v.TextBox20, "0,00", v.TextBox26, "0,00")
                Iguales("MRW 40-60", "9,00", v.TextBox19, v.TextBox18, v.TextBox17, v.TextBox16)
                ' SEUR: combustible = 5 % de base + fijo.
                Ver("SEUR", v.TextBox73, "30", v.TextBox72, "25", v.TextBox71, "20", v.TextBox69, "18", v.TextBox85, "1,50", v.TextBox84, "1,25", v.TextBox83, "1,00", v.TextBox82, "0,90")
                ' 45 kg is one 5 kg step over the 40 row: 14 + 1.2 = 15.2, 16 + 1.4 = 17.4 and 12
                ' + 1.1 = 13.1. The exceso boxes get 3, 3.5 and 2.5 because 1200 mm passes 1000.
                Ver("NACEX", v.TextBox109, "15,2", v.TextBox108, "17,4", v.TextBox107, "13,1", v.TextBox127, "3,00", v.TextBox126, "3,50", v.TextBox125, "2,50")
                Ver("TNT", v.TextBox113, "21", v.TextBox112, "19", v.TextBox111, "17", v.TextBox131, "16", v.TextBox121, "0,00", v.TextBox124, "0,00")
                ' La segunda salida del peso suma los totales por servicio.
                Pesar(v, "45")
                ' Totals add the charges, for example 17 + 9 = 26, 10.75 + 9 = 19.75, 30 + 1.5 =
                ' 31.5 and 15.2 + 3 = 18.2.
                Ver("totales", v.TextBox41, "22", v.TextBox40, "26", v.TextBox39, "9", v.TextBox38, "22", v.TextBox37, "19,75",
                    v.TextBox48, "31,5", v.TextBox47, "26,25", v.TextBox44, "21", v.TextBox42, "18,9", v.TextBox117, "18,2", v.TextBox116, "20,9",
                    v.TextBox115, "15,6", v.TextBox118, "21", v.TextBox114, "19", v.TextBox110, "17", v.TextBox130, "16")
                SinMensajes()
            End Sub)
    End Sub

    <Fact>
    Public Sub NoPaletizadoSEUR()
        Base()
        EnVentana(
            Sub()
                Dim v = Abrir()
                ' CheckBox3 y CheckBox4 están en GroupBox8, que abre el tipo "Paquete".
                v.RadioButtonPaqueteBultos.Checked = True
                Pesar(v, "40")
                ' At 40 kg both options stay disabled; at 45 kg they are enabled.
                Assert.False(v.CheckBox3.Enabled Or v.CheckBox4.Enabled, "a 40 kg no se puede elegir")
                Pesar(v, "45")
                Assert.True(v.CheckBox3.Enabled And v.CheckBox4.Enabled, "a 45 kg se puede elegir")
                Dim cajas = {v.TextBox53, v.TextBox52, v.TextBox51, v.TextBox49}
                ' Checking A puts the same amount in all four services' no-pallet boxes.
                v.CheckBox3.Checked = True
                Iguales("A", "49,00", cajas)
                ' El bulto añadido guarda la opción marcada.
                v.Button1.PerformClick()
                ' The added bulto stores the checked option's text in paletizado.
                Assert.Equal("No paletizado A", Valor("SELECT paletizado FROM prts_bultos"))
                v.CheckBox4.Checked = True
                Assert.False(v.CheckBox3.Checked, "B desmarca A")
                Iguales("B", "99,00", cajas)
                ' Unchecking the remaining option leaves none checked and zeroes the boxes.
                v.CheckBox4.Checked = False
                Iguales("ninguno", "0,00", cajas)
                SinMensajes()
            End Sub)
    End Sub

    <Fact>
    Public Sub EntregaEnSabado()
        Base()
        EnVentana(
            Sub()
                Dim v = Abrir()
                Dim cajas = {v.TextBox63, v.TextBox62, v.TextBox61, v.TextBox59}
                ' 19 December 2026 is a Saturday and 21 December is a Monday; on a weekday the
                ' boxes show "0", not "0,00".
                v.DateTimePicker1.Value = New Date(2026, 12, 19)
                Iguales("sábado", "7,16", cajas)
                Ver("sábado", v.TextBox81, "Sábado")
                v.DateTimePicker1.Value = New Date(2026, 12, 21)
                Iguales("lunes", "0", cajas)
                Ver("lunes", v.TextBox81, "")
                SinMensajes()
            End Sub)
    End Sub

    <Fact>
    Public Sub AereoMaritimo()
        Base()
        EnVentana(
            Sub()
                Dim v = Abrir()
                Dim cajas = {v.TextBox31, v.TextBox30, v.TextBox29, v.TextBox28, v.TextBox27, v.TextBox60, v.TextBox55, v.TextBox50, v.TextBox43, v.TextBox76, v.TextBox90, v.TextBox95, v.TextBox100}
                ' Each radio option enables the same 13 boxes and Button2.
                For Each opcion In {v.RadioButton14, v.RadioButton15}
                    opcion.Checked = True
                    Assert.True(cajas.All(Function(c) c.Enabled) And v.Button2.Enabled, opcion.Name & " abre las cajas")
                    v.TextBox31.Text = "5"
                    v.TextBox60.Text = "3,5"
                    ' The totals TextBox41 and TextBox48 follow the typed amounts straight away.
                    Ver(opcion.Name, v.TextBox41, "5", v.TextBox48, "3,5")
                    v.Button2.PerformClick()
                    ' Button2 disables everything, unchecks both options and zeroes the boxes and
                    ' totals.
                    Assert.False(cajas.Any(Function(c) c.Enabled) Or v.Button2.Enabled Or v.RadioButton14.Checked Or v.RadioButton15.Checked, "Button2 cierra")
                    Iguales("Button2", "0", cajas)
                    Ver("Button2", v.TextBox41, "0", v.TextBox48, "0")
                Next
                SinMensajes()
            End Sub)
    End Sub

    <Fact>
    Public Sub ComparacionConLaMasBarata()
        Base()
        ' Dos bultos: reparto Obra Norte 60 + 100, Obra Sur 40.
        For Each b In {(1, 1, 60), (1, 2, 40), (2, 1, 100)}
            ' The bulto row is inserted only on each id's asunto-1 tuple, with id_bulto set
            ' explicitly; every tuple then adds its reparto row.
            If b.Item2 = 1 Then Valor("INSERT INTO prts_bultos (id_bulto, orden_bulto, id_porte_cabecera, id_ruta, revision_porte, origen, destino, largo, alto, ancho, peso, tipo_bulto, apilable, fragil, documentacion,
                medios_carga, medios_descarga, aereo_maritimo, paletizado, tipo_contenedor, clasificacion, PersonaDestino) VALUES (@p0, @p0, @p1, @p2, 0, 1, 2, 500, 400, 300, 45, 'Caja', 'Sí', 'No', 'No', '', '', '', '', '', 'Materiales', 'Luis Gil')", b.Item1, Porte, Ruta)
            Insertar("prts_porcentajecostebulto", "id_bulto", b.Item1, "id_asunto", b.Item2, "porcentaje", b.Item3)
        Next
        ' Costes por bulto como los guarda coste_bultos (punto decimal).
        For Each c In {("MRW", 1, "08:30", "Precio base", "22.50"), ("MRW", 1, "19:00", "Precio base", "8.00"), ("MRW", 2, "19:00", "Precio base", "4.50"),
                       ("MRW", 1, "19:00", "40-60 kg", "9.00"), ("SEUR", 1, "10:00", "Precio base", "19.00"), ("SEUR", 2, "10:00", "Combustible", "1.00"), ("SEUR", 2, "19:00", "Precio base", "25.00")}
            ' The agency id is looked up by name and stored as text.
            Insertar("prts_coste_bulto_ag", "id_propio", Porte, "revision", 0, "id_bulto", c.Item2, "id_agencia", Valor("SELECT id_agencia FROM agencias_de_transporte WHERE agencia=@p0", c.Item1).ToString(),
                     "servicio", c.Item3, "concepto", c.Item4, "importe", c.Item5)
        Next
        EnVentana(
            Sub()
                Dim v = Abrir()
                ' Entering and then leaving the grid makes the form total the stored costs.
                v.Activate()
                v.DataGridView1.Focus()
                Application.DoEvents()
                v.TextBox4.Focus()
                Application.DoEvents()
                ' Porte: MRW 08:30 22,5 y 19:00 21,5; SEUR 10:00 20 y 19:00 25. La más barata es SEUR.
                Ver("porte", v.TextBox15, "12,50", v.TextBox16, "9,00", v.TextBox84, "1,00", v.TextBox41, "22,5", v.TextBox37, "21,5", v.TextBox47, "20", v.TextBox42, "25", v.GroupBox11, "SEUR 19:00")
                ' Reparto del porte: 160 y 40 sobre 200.
                Dim fila = v.GroupBox1.Controls.OfType(Of GroupBox)().Single(Function(g) g.Name <> "GroupBox9")
                ' The shares are 160 / 200 = 80 % to the porte's asunto in TextBox2 and 40 / 200 =
                ' 20 % to the single added row.
                Ver("reparto", v.ComboBoxAsuntoDatosGenerales, "Obra Norte", v.TextBox2, "80,00", fila.Controls.OfType(Of ComboBox)().Single(), "Obra Sur", fila.Controls.OfType(Of TextBox)().Single(), "20,00")
                ' Tras la carga la lista de agencias queda en su primera fila (MRW) con el texto vacío.
                v.ComboBox5.Text = "19:00"
                v.ComboBox4.Text = "SEUR"
                Ver("SEUR 19:00", v.TextBox87, "5", v.TextBox88, "25")
                v.ComboBox4.Text = "MRW"
                Ver("MRW 19:00", v.TextBox87, "1,5", v.TextBox88, "7,5")
                SinMensajes()
                ' 13:30 has no cost rows, so the form warns and clears the service.
                v.ComboBox5.Text = "13:30"
                Assert.Contains("Opcion no disponible", Mensajes)
                Assert.Equal("", v.ComboBox5.Text)
            End Sub)
    End Sub

    <Fact>
    Public Sub PrecioPorKm()
        ' The same 12,5 is multiplied by a factor per transport: 0.9, 0.5 and 1.1 give 11,25, 6,25
        ' and 13,75.
        For Each caso In {("Camión", "11,25"), ("Furgón", "6,25"), ("Portacontenedor", "13,75")}
            ' PorteCon rebuilds the whole base on each pass.
            PorteCon(caso.Item1, 1)
            EnVentana(
                Sub()
                    Dim v = Abrir()
                    v.TextBox104.Text = "12,5"
                    Ver(caso.Item1, v.TextBox105, caso.Item2)
                    SinMensajes()
                End Sub)
        Next
    End Sub

    ' Cada tabla de casos se recorre en una misma ventana, volviendo a salir del peso.
    Private Shared Sub Recorrer(casos(,) As String, caso As Action(Of Bultos, Integer))
        ' All cases share one window, so each case sees the state the previous one left; dialogs
        ' are checked once at the end.
        EnVentana(
            Sub()
                Dim v = Abrir()
                For i = 0 To casos.GetLength(0) - 1
                    caso(v, i)
                Next
                SinMensajes()
            End Sub)
    End Sub

    <Fact>
    Public Sub TramosDePesoMRW()
        Base()
        For Each f In {(10, 150, 8D), (15, 150, 9D), (40, 150, 10D), (40, 300, 25D), (40, 350, 30D)}
            ' There are base rows for 10, 15 and 40 kg in band 150, plus 40 kg rows in bands 300
            ' and 350, with one 0.5 step per 5 kg.
            Tarifa("MRW", "19:00", f.Item1, f.Item3, dimensiones:=f.Item2)
        Next
        Tarifa("MRW", "19:00", 5, 0.5D, adicional:="adicional")
        ' peso, ancho (largo y alto 1000 si ancho no es 300) -> base 19:00, recargo 40-60, recargo 60-80.
        ' 999 da 2999 mm (banda 300); 1000 da 3000 mm (banda 350, rechazo).
        Dim casos = {{"12", "300", "8", "0,00", "0,00"}, {"13", "300", "9", "0,00", "0,00"}, {"40", "300", "10", "9,00", "0,00"}, {"43", "300", "10,5", "9,00", "0,00"},
                     {"59", "300", "12", "9,00", "0,00"}, {"60", "300", "12", "0,00", "15,00"}, {"80", "300", "14", "0,00", "15,00"}, {"81", "300", "14", "0,00", "0,00"},
                     {"83", "300", "0", "0,00", "0,00"}, {"45", "999", "25,5", "9,00", "0,00"}, {"45", "1000", "0", "0,00", "0,00"}}
        ' 12 kg takes the 10 row (8) and 13 kg the 15 row (9). 43 kg rounds to 45, giving 10 +
        ' 0.5. 59 kg rounds to 60, giving 10 + 4 × 0.5 = 12. 81 kg rounds to 80 and gets 14 with
        ' no surcharge.
        Recorrer(casos,
            Sub(v, i)
                ' Large cases use 1000 × 1000 × ancho to reach the bigger bands; otherwise 500 +
                ' 400 + 300 = 1200 mm stays in band 150.
                Dim grande = casos(i, 1) <> "300"
                Pesar(v, casos(i, 0), If(grande, "1000", "500"), If(grande, "1000", "400"), casos(i, 1))
                Ver(casos(i, 0) & " kg ancho " & casos(i, 1), v.TextBox15, casos(i, 2), v.TextBox16, casos(i, 3), v.TextBox21, casos(i, 4))
            End Sub)
    End Sub

    <Fact>
    Public Sub TramosDePesoSEUR()
        Base()
        For Each f In {("08:30", 45, 30D), ("08:30", 100, 60D), ("19:00", 100, 50D), ("19:00", 150, 70D), ("19:00", 290, 110D), ("08:30", 1, 0.4D), ("19:00", 1, 0.3D)}
            Tarifa("SEUR", f.Item1, f.Item2, f.Item3, "MODULO MEDIO", adicional:=If(f.Item2 = 1, "adicional", Nothing))
        Next
        ' peso -> 08:30 (sobre 100, todo el peso al precio por kilo), 19:00 (fila exacta; sobre 290, fila 290 + kilos extra)
        Dim casos = {{"45", "30", "0"}, {"100", "60", "50"}, {"150", "60", "70"}, {"290", "116", "110"}, {"300", "120", "113"}}
        ' At 08:30, 150 kg is 150 × 0.4 = 60. At 19:00, 300 kg is 110 + 10 × 0.3 = 113, and 45 kg
        ' has no exact row, so it gives 0.
        Recorrer(casos,
            Sub(v, i)
                Pesar(v, casos(i, 0))
                Ver(casos(i, 0) & " kg", v.TextBox73, casos(i, 1), v.TextBox69, casos(i, 2))
            End Sub)
    End Sub

    <Fact>
    Public Sub TramosDePesoTNT()
        Base()
        For Each f In {(8, 5D, ""), (10, 6D, ""), (15, 7D, ""), (50, 20D, ""), (10, 2D, "ADICIONAL")}
            Tarifa("TNT", "10:00", f.Item1, f.Item2, "T2", adicional:=If(f.Item3 = "", Nothing, f.Item3), denominacion:="EXPRESS")
        Next
        For Each f In {(10, 4D, ""), (15, 4.5D, ""), (60, 25D, ""), (70, 28D, ""), (200, 60D, ""), (50, 10D, "ADICIONAL")}
            Tarifa("TNT", "19:00", f.Item1, f.Item2, "T2", adicional:=If(f.Item3 = "", Nothing, f.Item3), denominacion:="DOMESTIC EXPRESS")
        Next
        ' peso -> 10:00, 19:00 E_Concert. Redondeo lleva los medios hacia arriba: 55 kg = 50 + 1 x 10 kg
        ' y fila 60; 65 kg = 50 + 2 x 10 kg y fila 70; 225 kg = 50 + 18 x 10 kg y fila 200 + 1 x 50 kg.
        Dim casos = {{"8", "5", "4"}, {"12", "6", "4"}, {"13", "7", "4,5"}, {"55", "22", "25"}, {"65", "24", "28"}, {"225", "56", "70"}}
        ' At 10:00, 55 kg is 20 + 1 × 2 = 22 and 225 kg is 20 + 18 × 2 = 56. 12 kg takes the 10 kg
        ' row and 13 kg the 15 kg row.
        Recorrer(casos,
            Sub(v, i)
                Pesar(v, casos(i, 0))
                Ver(casos(i, 0) & " kg", v.TextBox113, casos(i, 1), v.TextBox131, casos(i, 2))
            End Sub)
    End Sub

    <Fact>
    Public Sub TramosDePesoNACEX()
        Base()
        For Each f In {(10, 9D, ""), (15, 10D, ""), (40, 14D, ""), (5, 1.2D, "adicional")}
            Tarifa("NACEX", "10:00", f.Item1, f.Item2, "N2", adicional:=If(f.Item3 = "", Nothing, f.Item3))
        Next
        ' Un peso con decimales se lleva al múltiplo de 5 más cercano: 42,5 kg como 45.
        Dim casos = {{"12", "9"}, {"13", "10"}, {"40", "14"}, {"43", "15,2"}, {"57", "17,6"}, {"42,5", "15,2"}}
        ' 43 kg rounds to 45, giving 14 + 1.2 = 15.2. 57 kg rounds to 55, giving 14 + 3 × 1.2 =
        ' 17.6.
        Recorrer(casos,
            Sub(v, i)
                Pesar(v, casos(i, 0))
                Ver(casos(i, 0) & " kg", v.TextBox109, casos(i, 1))
            End Sub)
    End Sub

    <Fact>
    Public Sub CargosSEURPorZona()
        Base()
        ' La zona es la del origen del porte (28), no la de otro origen hacia la misma provincia.
        Insertar("prts_zonas_envio", "origen", 15, "provincia", "A Coruña", "cod_provincia", 15, "tipo_mrw", "MRW1", "tipo_seur", "PROVINCIAL", "tipo_nacex", "N1", "tipo_tnt", "T1")
        ' zona, peso -> fijo 08:30, 10:00, 13:30 y su combustible (5 % del fijo: sin tarifa la base es 0); 19:00 sin fijo
        Dim casos = {{"MODULO CORTO", "150", "24,92", "8,66", "6,00", "1,25", "0,43", "0,30"}, {"MODULO MEDIO", "150", "28,52", "10,32", "7,69", "1,43", "0,52", "0,38"},
                     {"MODULO LARGO", "150", "29,58", "11,63", "8,82", "1,48", "0,58", "0,44"}, {"MODULO LARGO", "100", "0,00", "0,00", "0,00", "0,00", "0,00", "0,00"},
                     {"PROVINCIAL", "150", "0,00", "0,00", "0,00", "0,00", "0,00", "0,00"}}
        Recorrer(casos,
            Sub(v, i)
                ' Each case rewrites origin 28's zone. 150 kg gets per-zone fixed charges, while
                ' 100 kg and 'PROVINCIAL' get none. The combustible is 5 % of the fixed charge,
                ' for example 24.92 × 0.05 = 1.246, shown as 1,25.
                Valor("UPDATE prts_zonas_envio SET tipo_seur=@p0 WHERE origen=28", casos(i, 0))
                Pesar(v, casos(i, 1))
                Ver(casos(i, 0) & " " & casos(i, 1) & " kg", v.TextBox68, casos(i, 2), v.TextBox67, casos(i, 3), v.TextBox66, casos(i, 4), v.TextBox64, "0,00",
                    v.TextBox85, casos(i, 5), v.TextBox84, casos(i, 6), v.TextBox83, casos(i, 7), v.TextBox82, "0,00")
            End Sub)
    End Sub

    <Fact>
    Public Sub CargosTNTPorIslas()
        Base()
        For Each p In {(7, "Illes Balears"), (35, "Las Palmas"), (38, "Santa Cruz de Tenerife")}
            Insertar("provincias", "cod_prov", p.Item1, "provincia", p.Item2)
        Next
        Valor("DELETE FROM prts_zonas_envio")
        ' The zones are rebuilt as every origin × destination province pair, with columns given in
        ' table order.
        Valor("INSERT INTO prts_zonas_envio SELECT o.cod_prov, d.provincia, d.cod_prov, 'MRW2', 'MODULO MEDIO', 'N2', 'T2' FROM provincias o, provincias d")
        ' origen, destino, peso -> cargo de destino (los kilos, hasta 50), cargo de origen (2 x kilos)
        Dim casos = {
            {"Madrid", "Illes Balears", "30", "30,00", "0,00"}, {"Madrid", "Las Palmas", "60", "50,00", "0,00"},
            {"Santa Cruz de Tenerife", "Madrid", "30", "0,00", "60,00"}, {"Illes Balears", "Madrid", "30", "0,00", "0,00"},
            {"Las Palmas", "Santa Cruz de Tenerife", "20", "20,00", "40,00"}}
        Recorrer(casos,
            Sub(v, i)
                ' Moving addresses 1 and 2 to other provinces changes the porte's origin and
                ' destination. 60 kg to Las Palmas is capped at 50, a Tenerife origin charges 2 ×
                ' 30 = 60 and a Balearic origin charges nothing.
                Valor("UPDATE prts_direcciones_envio SET provincia=@p0 WHERE id_direccionDelegacion=1", casos(i, 0))
                Valor("UPDATE prts_direcciones_envio SET provincia=@p0 WHERE id_direccionDelegacion=2", casos(i, 1))
                Pesar(v, casos(i, 2))
                Ver(casos(i, 0) & " a " & casos(i, 1), v.TextBox121, casos(i, 3), v.TextBox129, casos(i, 3), v.TextBox124, casos(i, 4), v.TextBox128, casos(i, 4))
            End Sub)
    End Sub

    <Fact>
    Public Sub CargosPorTamano()
        Base()
        ' There is only an 'EXCESO' row, for 10:00.
        Tarifa("NACEX", "10:00", Nothing, 3D, "N2", adicional:="EXCESO")
        ' largo, alto, ancho -> largo > 3000 de SEUR, exceso NACEX 10:00 (sólo sobre 1000 mm de suma)
        Dim casos = {{"400", "300", "300", "0,00", ""}, {"400", "300", "301", "0,00", "3,00"}, {"3001", "10", "10", "166,65", "3,00"},
                     {"10", "3001", "10", "166,65", "3,00"}, {"10", "10", "3001", "166,65", "3,00"}, {"3000", "10", "10", "0,00", "3,00"}}
        ' 400 + 300 + 301 = 1001 passes 1000 and gets the 3,00 exceso, while exactly 1000 leaves
        ' the box empty. Any single side of 3001 mm triggers the long charge, but 3000 does not.
        Recorrer(casos,
            Sub(v, i)
                Pesar(v, "30", casos(i, 0), casos(i, 1), casos(i, 2))
                Ver(casos(i, 0) & "x" & casos(i, 1) & "x" & casos(i, 2), v.TextBox58, casos(i, 3), v.TextBox54, casos(i, 3), v.TextBox127, casos(i, 4))
            End Sub)
    End Sub

    <Fact>
    Public Sub SinTarifaElPrecioEsCero()
        Base()
        EnVentana(
            Sub()
                Dim v = Abrir()
                Pesar(v, "30")
                ' Leaving the weight box twice also fills the totals, as in PrecioAlSalirDelPeso;
                ' with no tariff rows, every price and total reads "0".
                Pesar(v, "30")
                Iguales("sin tarifa", "0", v.TextBox15, v.TextBox69, v.TextBox107, v.TextBox111, v.TextBox131, v.TextBox37, v.TextBox42, v.TextBox115, v.TextBox110, v.TextBox130)
                SinMensajes()
            End Sub)
    End Sub
End Class
