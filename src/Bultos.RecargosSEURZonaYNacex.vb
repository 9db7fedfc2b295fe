' Fills the SEUR surcharge boxes and the NACEX base price on the Bultos form from the weight,
' dimension and route entries and from MySQL lookups. Each method opens the shared connection cnx
' only if it is not already open, reads results through the shared reader lect, and closes cnx
' when it finishes. fijopesoSEUR zeroes every SEUR surcharge box that EntregaSabadoSEUR,
' Largo3000SEUR and NopaletizadoSEUR write, so running it after them erases their amounts.
' obtener_zona sets the zone fields, and PrecioBaseNacex reads zona_envio_nacex from them, so the
' zone has to be loaded before a NACEX price is asked for.
Imports MySql.Data.MySqlClient

Partial Public Class Bultos
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Works out the arrival date and adds the Saturday surcharge of 7.16 to four boxes when that
    ''' date is a Saturday. On any other day the boxes are not touched, so an amount left by an
    ''' earlier call is only cleared by fijopesoSEUR.
    ''' </summary>
    Private Sub EntregaSabadoSEUR()
        Dim fecha_llega As Date = DateTimePicker1.Value
        Try
            If cnx.isOpen = False Then
                cnx.abrirConexion()
            End If

            Dim consulta As String

            If bulto_espera = 1 Then    'si es uno es bulto en espera
                fecha_llega = DateTimePicker1.Value

            Else        'sino agarra la fecha de la glosa
                ' The date comes from the route row for the route in TextBox86 and the destination
                ' address selected in ComboBox2.
                consulta = "SELECT Fecha_llegada FROM prts_elementos_ruta WHERE prts_elementos_ruta.id_ruta= '" & MySqlHelper.EscapeString(TextBox86.Text) & "' AND prts_elementos_ruta.id_direccionDelegacion= " & ComboBox2.SelectedValue
                lect = cnx.consulta(consulta)
                ' If no row matches, fecha_llega keeps the date already in the picker.
                While lect.Read
                    ' When several rows match, the date from the last row read is the one kept.
                    fecha_llega = lect("Fecha_llegada")
                End While
                lect.Close()
            End If

            Dim nombre_dia_llegada As DayOfWeek = fecha_llega.DayOfWeek
            Dim valor As Double = 7.16

            ' Writing the date back keeps the picker in step with the date that decides the
            ' surcharge.
            DateTimePicker1.Value = fecha_llega

            If nombre_dia_llegada = DayOfWeek.Saturday Then
                TextBox81.Text = "Sábado"

                TextBox63.Text = FormatNumber(valor, 2)
                TextBox62.Text = FormatNumber(valor, 2)
                TextBox61.Text = FormatNumber(valor, 2)
                TextBox59.Text = FormatNumber(valor, 2)
            End If
            cnx.cerrarConexion()
        Catch ex As MySqlException
            MsgBox("Error numero " & ex.Number & ": " & ex.Message)
            cnx.cerrarConexion()
        Catch ex As Exception
            MsgBox("Error: " & ex.Message)
            cnx.cerrarConexion()
        End Try
    End Sub

    ''' <summary>
    ''' Adds the over-3000 length surcharge. For example, TextBox4 "3200" gives Val 3200 &gt; 3000,
    ''' and the four boxes show 166.65 to two decimals. With all three sizes at 3000 or less, the
    ''' boxes keep what they had. No query runs here, although the handlers still close cnx.
    ''' </summary>
    Private Sub Largo3000SEUR()
        Try
            Dim valor As Double = 166.65

            ' Or evaluates all three operands. An empty TextBox5 or TextBox6 counts as 0; a
            ' non-numeric one throws even when TextBox4 is above 3000, and nothing is written.
            If Val(TextBox4.Text) > 3000 Or Double.Parse(IIf(TextBox5.Text = "", 0, TextBox5.Text)) > 3000 Or Double.Parse(IIf(TextBox6.Text = "", 0, TextBox6.Text)) > 3000 Then
                TextBox58.Text = FormatNumber(valor, 2)
                TextBox57.Text = FormatNumber(valor, 2)
                TextBox56.Text = FormatNumber(valor, 2)
                TextBox54.Text = FormatNumber(valor, 2)

            End If
        Catch ex As MySqlException
            MsgBox("Error numero " & ex.Number & ": " & ex.Message)
            cnx.cerrarConexion()
        Catch ex As Exception
            MsgBox("Error: " & ex.Message)
            cnx.cerrarConexion()
        End Try
    End Sub

    Private Sub NopaletizadoSEUR()
        Dim negativo As Double
        Try
            ' Any other type value leaves negativo at 0.
            If tiponopaletizado = "A" Then
                negativo = 49
            ElseIf tiponopaletizado = "B" Then
                negativo = 99
            End If

            ' Val gives 0 for empty or non-numeric text, so this test cannot throw. The
            ' Double.Parse calls below can throw.
            If Val(TextBox8.Text) > 40 Then
                CheckBox3.Enabled = True
                CheckBox4.Enabled = True
            Else
                CheckBox3.Enabled = False
                CheckBox4.Enabled = False
            End If

            ' Disabling the boxes does not uncheck them, so the weight check is repeated here.
            ' With a weight of 45, type "B" and CheckBox3 checked, the four boxes get 99. With
            ' both boxes unchecked, they get 0. At 40 or less, neither branch runs and the boxes
            ' keep their earlier values.
            If (CheckBox3.Checked Or CheckBox4.Checked) And Double.Parse(IIf(TextBox8.Text = "", 0, TextBox8.Text)) > 40 Then
                TextBox53.Text = FormatNumber(negativo, 2)
                TextBox52.Text = FormatNumber(negativo, 2)
                TextBox51.Text = FormatNumber(negativo, 2)
                TextBox49.Text = FormatNumber(negativo, 2)
            ElseIf CheckBox3.Checked = False And CheckBox4.Checked = False And Double.Parse(IIf(TextBox8.Text = "", 0, TextBox8.Text)) > 40 Then
                TextBox53.Text = FormatNumber(0, 2)
                TextBox52.Text = FormatNumber(0, 2)
                TextBox51.Text = FormatNumber(0, 2)
                TextBox49.Text = FormatNumber(0, 2)

            End If


        Catch ex As MySqlException
            MsgBox("Error numero " & ex.Number & ": " & ex.Message)
            cnx.cerrarConexion()
        Catch ex As Exception
            MsgBox("Error: " & ex.Message)
            cnx.cerrarConexion()
        End Try

    End Sub

    ''' <summary>
    ''' Resets all twenty SEUR amount boxes to zero, then sets the over-100 weight surcharges for
    ''' the SEUR zone between the origin and destination provinces.
    ''' </summary>
    Private Sub fijopesoSEUR()
        ' This local zona_envio_seur hides the field of the same name. The zone here comes from
        ' the destination province and the origin address's province, and the field set by
        ' obtener_zona is neither read nor changed.
        Dim provincia, zona_envio_seur As String
        Dim consulta As String
        Try
            TextBox85.Text = FormatNumber(0, 2)
            TextBox84.Text = FormatNumber(0, 2)
            TextBox83.Text = FormatNumber(0, 2)
            TextBox82.Text = FormatNumber(0, 2)

            TextBox68.Text = FormatNumber(0, 2)
            TextBox67.Text = FormatNumber(0, 2)
            TextBox66.Text = FormatNumber(0, 2)
            TextBox64.Text = FormatNumber(0, 2)
            TextBox63.Text = FormatNumber(0, 2)
            TextBox62.Text = FormatNumber(0, 2)
            TextBox61.Text = FormatNumber(0, 2)
            TextBox59.Text = FormatNumber(0, 2)
            TextBox58.Text = FormatNumber(0, 2)
            TextBox57.Text = FormatNumber(0, 2)
            TextBox56.Text = FormatNumber(0, 2)
            TextBox54.Text = FormatNumber(0, 2)
            TextBox53.Text = FormatNumber(0, 2)
            TextBox52.Text = FormatNumber(0, 2)
            TextBox51.Text = FormatNumber(0, 2)
            TextBox49.Text = FormatNumber(0, 2)

            If cnx.isOpen = False Then
                cnx.abrirConexion()
            End If

            ' The destination address is matched by the name shown in ComboBox2, not by its
            ' selected value. When several rows match, the last province read is used.
            consulta = "SELECT provincia FROM prts_direcciones_envio WHERE prts_direcciones_envio.nombre_direccion='" & MySqlHelper.EscapeString(ComboBox2.Text) & "'"
            lect = cnx.consulta(consulta)
            While lect.Read
                provincia = lect("provincia")
            End While
            lect.Close()

            consulta = "SELECT tipo_seur FROM prts_zonas_envio WHERE prts_zonas_envio.provincia='" & MySqlHelper.EscapeString(provincia) & "' AND prts_zonas_envio.origen=(SELECT p.cod_prov FROM provincias AS p LEFT JOIN prts_direcciones_envio AS de ON de.provincia=p.provincia WHERE de.id_direccionDelegacion=@p0)"
            ' ComboBox1.SelectedValue is passed along with the query, which refers to it as @p0 to
            ' find the origin province code.
            lect = cnx.consulta(consulta, ComboBox1.SelectedValue)
            While lect.Read
                zona_envio_seur = lect("tipo_seur")
            End While
            lect.Close()

            ' An empty weight makes Double.Parse throw, so the error is shown and every box stays
            ' at the zero it was just given. For example, a weight of 120 in "MODULO MEDIO" gives
            ' 28.52, 10.32 and 7.69, and franqueo 0. A weight of 100 or less, or a zone name
            ' outside the three shown, leaves everything at zero.
            If Double.Parse(TextBox8.Text) > 100 And zona_envio_seur = "MODULO CORTO" Then

                TextBox68.Text = FormatNumber(24.92, 2) '10x kilos modulo corto
                TextBox67.Text = FormatNumber(8.66, 2) '4x kilos modulo corto
                TextBox66.Text = FormatNumber(6, 2) '2x kilos modulo corto

                TextBox64.Text = FormatNumber(0, 2) 'franqueo modulo corto
            ElseIf Double.Parse(TextBox8.Text) > 100 And zona_envio_seur = "MODULO MEDIO" Then

                TextBox68.Text = FormatNumber(28.52, 2) '10x kilos modulo medio
                TextBox67.Text = FormatNumber(10.32, 2) '4x kilos modulo medio
                TextBox66.Text = FormatNumber(7.69, 2) '2x kilos modulo medio

                TextBox64.Text = FormatNumber(0, 2) 'franqueo modulo medio
            ElseIf Double.Parse(TextBox8.Text) > 100 And zona_envio_seur = "MODULO LARGO" Then


                TextBox68.Text = FormatNumber(29.58, 2) '10x kilos modulo largo
                TextBox67.Text = FormatNumber(11.63, 2) '4x kilos modulo largo
                TextBox66.Text = FormatNumber(8.82, 2) '2x kilos modulo largo

                TextBox64.Text = FormatNumber(0, 2) 'franqueo modulo largo
            End If
            cnx.cerrarConexion()

        Catch ex As MySqlException
            MsgBox("Error numero " & ex.Number & ": " & ex.Message)
            cnx.cerrarConexion()
        Catch ex As Exception
            MsgBox("Error: " & ex.Message)
            cnx.cerrarConexion()
        End Try

    End Sub

    ''' <summary>
    ''' Resolves the province codes of the origin delegation (ComboBox1) and the destination
    ''' delegation (ComboBox2), then copies that pair's zone type for each of the four carriers into
    ''' the form fields. There is no Try here, so errors reach the caller, and in that case the
    ''' connection is not closed by this method.
    ''' </summary>
    Private Sub obtener_zona()

        If cnx.isOpen = False Then
            cnx.abrirConexion()
        End If

        Dim consulta As String
        ' If a lookup finds no row, its code stays 0. The zone query with that code then feeds the
        ' loop no rows, and the four zone fields keep their earlier values.
        Dim origen, destino As Integer

        consulta = "SELECT p.cod_prov FROM provincias AS p
LEFT JOIN prts_direcciones_envio AS de ON de.provincia=p.provincia
WHERE de.id_direccionDelegacion= " & ComboBox1.SelectedValue
        lect = cnx.consulta(consulta)
        While lect.Read
            origen = lect("cod_prov")
        End While
        lect.Close()


        consulta = "SELECT p.cod_prov FROM provincias AS p
LEFT JOIN prts_direcciones_envio AS de ON de.provincia=p.provincia
WHERE de.id_direccionDelegacion= " & ComboBox2.SelectedValue
        lect = cnx.consulta(consulta)
        While lect.Read
            destino = lect("cod_prov")
        End While
        lect.Close()

        consulta = "SELECT * FROM prts_zonas_envio WHERE origen= " & origen & " AND cod_provincia= " & destino
        lect = cnx.consulta(consulta)
        While lect.Read
            zona_envio_mrw = lect("tipo_mrw")
            zona_envio_seur = lect("tipo_seur")
            zona_envio_nacex = lect("tipo_nacex")
            zona_envio_tnt = lect("tipo_tnt")
        End While
        lect.Close()

        cnx.cerrarConexion()

    End Sub

    ''' <summary>
    ''' Puts the NACEX price for the service named in l into sender. It does this by writing the
    ''' text of sender rather than by returning a value.
    ''' </summary>
    Private Function PrecioBaseNacex(sender As TextBox, l As Label)
        Try
            If cnx.isOpen = False Then
                cnx.abrirConexion()
            End If

            Dim servicio As String = l.Text 'contiene el servicio con el que se consultara
            Dim agencia As String = "NACEX" 'convenio con nacex
            Dim tarifa As String = "SOLVIREL"
            Dim pesito As Integer
            Dim precio, precio_adicional As Decimal
            precio_adicional = 0
            precio = 0

            ' The weight may carry decimals; Double.Parse throws on an empty entry. The error is
            ' reported and the passed box is left unchanged.
            If Double.Parse(TextBox8.Text) Mod 5 = 0 Then
                pesito = Double.Parse(TextBox8.Text)
            Else
                pesito = funciones.Redondeo(Double.Parse(TextBox8.Text) / 5, 0) * 5
            End If

            Dim pesofijo, peso_adicional As Integer
            pesofijo = 0
            peso_adicional = 0
            ' Above 40 the price is split into the 40 row plus 5-unit steps. For example, 55 gives
            ' pesofijo 40 and peso_adicional (55 - 40) / 5 = 3. Exactly 40 gives no steps.
            If pesito > 40 Then
                pesofijo = 40
                peso_adicional = (pesito - 40) / 5
            Else
                pesofijo = pesito
            End If

            'consulta el precio correspondiente
            Dim consulta As String
            ' The base price goes into precio. If no row matches, it stays 0, and if several
            ' rows match, the last one read is used.
            consulta = "SELECT precio FROM prts_preciario WHERE agencia= '" & MySqlHelper.EscapeString(agencia) & "' and tarifa='" & MySqlHelper.EscapeString(tarifa) & "' and servicio='" & MySqlHelper.EscapeString(servicio) & "' and  peso='" & pesofijo & "' and zona='" & MySqlHelper.EscapeString(zona_envio_nacex) & "'"
            lect = cnx.consulta(consulta)
            While lect.Read
                precio = lect("precio")
            End While
            lect.Close()

            Dim consulta_adicional As String
            ' This row is the price of one extra 5-unit step in the same zone and service, and it
            ' is multiplied by the step count. With zero steps the extra cost is 0.
            consulta_adicional = "SELECT precio FROM prts_preciario WHERE agencia= '" & MySqlHelper.EscapeString(agencia) & "' and tarifa='" & MySqlHelper.EscapeString(tarifa) & "' and servicio='" & MySqlHelper.EscapeString(servicio) & "' and adicional='adicional' and  peso=5 and zona='" & MySqlHelper.EscapeString(zona_envio_nacex) & "'"
            lect = cnx.consulta(consulta_adicional)
            While lect.Read
                precio_adicional = lect("precio") * peso_adicional
            End While
            lect.Close()

            ' The box gets the base price plus the extra steps. For example, a base of 30 with a
            ' step price of 2 and 3 steps gives 36.
            sender.Text = Val(precio + precio_adicional)
            cnx.cerrarConexion()

        Catch ex As MySqlException
            MsgBox("Error numero " & ex.Number & ": " & ex.Message)
            cnx.cerrarConexion()
        Catch ex As Exception
            MsgBox("Error: " & ex.Message)
            cnx.cerrarConexion()
        End Try
    End Function
End Class
