' Records a package on the waiting list from the form's inputs and keeps the Saturday fields in
' step with the chosen pickup date. The button handler reads every input, takes the lowest filled
' cost field as the estimated cost and checks the required fields. It then opens the shared
' connection if needed, asks whether the package goes inside another one, and inserts one row into
' prts_bulto_espera before closing the connection. Every text value passes through EscaparSql
' before it is placed between quotes in the SQL.
Imports MySql.Data.MySqlClient
Partial Public Class Bultos
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Nothing becomes an empty string. Other text goes through MySqlHelper.EscapeString, which
    ''' escapes quotes and similar characters so the value stays inside its quoted SQL literal.
    ''' </summary>
    Private Function EscaparSql(valor As String) As String
        If valor Is Nothing Then
            Return ""
        End If
        Return MySqlHelper.EscapeString(valor)
    End Function

    ''' <summary>
    ''' All values are read before validation, so the radio groups and combo boxes are read even
    ''' when the form is then rejected. The Yes and No answers differ only in the
    ''' bulto_independiente value they store.
    ''' </summary>
    Private Sub Button16_Click(sender As Object, e As EventArgs) Handles Button16.Click

        Dim origen As Integer = ComboBox1.SelectedValue
        Dim destino As Integer = ComboBox2.SelectedValue
        ' Val reads only the leading numeric part of the text, so "12cm" gives 12 and non-numeric
        ' text gives 0. A fractional result is rounded when it is stored as Integer.
        Dim largo As Integer = Val(TextBox4.Text)
        Dim alto As Integer = Val(TextBox5.Text)
        Dim ancho As Integer = Val(TextBox6.Text)
        Dim peso As Integer = Val(TextBox8.Text)
        Dim dimensiones As Integer = Val(TextBox1.Text)
        Dim volumen As Integer = Val(TextBox10.Text)
        Dim medios_carga As String = TextBox9.Text
        Dim medios_descarga As String = TextBox25.Text

        ' Each group is expected to have one checked radio button, and its Text is the value
        ' stored. FirstOrDefault yields Nothing when none is checked.
        Dim CheckedRadioButtonTipoBulto = Me.GroupBoxBultosDatosRecogida.Controls.OfType(Of RadioButton).FirstOrDefault(Function(r) r.Checked)
        Dim tipo_bulto = CheckedRadioButtonTipoBulto.Text

        Dim CheckedRadioButtonApilable = Me.GroupBox4.Controls.OfType(Of RadioButton).FirstOrDefault(Function(r) r.Checked)
        Dim apilable = CheckedRadioButtonApilable.Text

        Dim CheckedRadioButtonFragil = Me.GroupBox5.Controls.OfType(Of RadioButton).FirstOrDefault(Function(r) r.Checked)
        Dim fragil = CheckedRadioButtonFragil.Text

        Dim CheckedRadioButtonClase = Me.GroupBoxClasificacionEnvioAsuntoDatosGenerales.Controls.OfType(Of RadioButton).FirstOrDefault(Function(r) r.Checked)
        Dim clase = CheckedRadioButtonClase.Text
        Dim paletizado As String

        Dim fecha_recogida As DateTime = DateTimePicker1.Value

        Dim persona_contacto_destino As String = ComboBox3.SelectedValue
        Dim id_asunto As String = ComboBoxAsuntoDatosGenerales.SelectedValue

        Dim valor_minimo As Double = 100000

        ' The lowest of the filled cost fields, read in the current culture; an empty field is
        ' skipped. The search starts from 100000, so if no field is below that value, 100000
        ' becomes the estimated cost.
        For Each caja_coste In {TextBox37, TextBox42, TextBox107, TextBox111}
            ' FormatNumber rounds to two decimals in the current culture before comparing. For
            ' example, with the fields 250, empty, 180.456 and 300, the minimum becomes 180.46.
            If caja_coste.Text <> "" AndAlso FormatNumber(CDbl(caja_coste.Text), 2) < valor_minimo Then
                valor_minimo = FormatNumber(CDbl(caja_coste.Text), 2)
            End If
        Next

        Dim costeestimado As Double = valor_minimo

        ' The form is validated before the connection is touched, so an incomplete form reaches no
        ' database. The `Or` operator evaluates every operand here, not just up to the first empty
        ' field.
        If ComboBox1.Text = "" Or ComboBox2.Text = "" Or ComboBox3.Text = "" Or ComboBoxAsuntoDatosGenerales.Text = "" Or TextBox10.Text = "" Or TextBox1.Text = "" Or TextBox8.Text = "" Or TextBox6.Text = "" Or TextBox5.Text = "" Or TextBox4.Text = "" Or tipo_bulto = "" Or apilable = "" Or fragil = "" Then
            MsgBox("Revise los datos, hay datos necesarios sin rellenar")
        Else

            ' The shared connection is opened only if it is closed. It is closed after the dialog
            ' whatever the user answers.
            If cnx.isOpen = False Then
                cnx.abrirConexion()

            End If
            ' Only vbYes and vbNo insert a row. Any other result, including Cancel, falls to the
            ' final Else branch and writes nothing.
            Dim mensaje As Integer = MsgBox("Va a añadir un bulto a la lista de espera, ¿Desea que este paquete se incluya dentro de otro paquete del porte de referencia?" & vbCr & vbCr _
& "Sí.- para incluirlo dentro de otro paquete" & vbCr _
& "No.- para generarlo como bulto independiente" & vbCr _
& "Cancelar.- para no generar ningún paquete", MsgBoxStyle.AbortRetryIgnore Or MsgBoxStyle.YesNoCancel Or MsgBoxStyle.Critical Or MsgBoxStyle.Question, "Bulto en Espera")

            If mensaje = vbYes Then
                MessageBox.Show("Este paquete sera incluido dentro de otro bulto", "Bulto en Espera")


                ' Integer fields are concatenated without escaping. The logged-in user's _auth_id
                ' goes into persona_contacto_origen, and the pickup date goes into fecha_entrega.
                ' STR_TO_DATE with '%d/%m/%Y' only parses correctly when ToShortDateString renders
                ' day/month/year, which depends on the current culture. The cost uses
                ' InvariantCulture, so 180.46 is written with a dot whatever the UI culture.
                Dim query_incluir_bulto_porte_referencia As String = "INSERT INTO prts_bulto_espera (origen, destino, largo, alto, ancho, peso, dimensiones, volumen, tipo_bulto, apilable, fragil, paletizado, persona_contacto_origen, persona_contacto_destino, asunto, fecha_entrega, coste_estimado, bulto_independiente, clasificacion, medios_carga, medios_descarga) VALUES ('" & origen & "', '" & destino & "', '" & largo & "', '" & alto & "', '" & ancho & "', '" & peso & "', '" & dimensiones & "', '" & volumen & "', '" & EscaparSql(tipo_bulto) & "', '" & EscaparSql(apilable) & "', '" & EscaparSql(fragil) & "', '" & paletizado & "', '" & EscaparSql(_auth_id) & "', '" & EscaparSql(persona_contacto_destino) & "', '" & EscaparSql(id_asunto) & "', STR_TO_DATE('" & fecha_recogida.ToShortDateString & "', '%d/%m/%Y'), '" & costeestimado.ToString(Globalization.CultureInfo.InvariantCulture) & "', 'NO', '" & EscaparSql(clase) & "', '" & EscaparSql(medios_carga) & "', '" & EscaparSql(medios_descarga) & "')"
                cnx.manipuladorDatos(query_incluir_bulto_porte_referencia)

            ElseIf mensaje = vbNo Then
                MessageBox.Show("Este paquete será enviado como un bulto independiente", "Bulto en Espera")

                ' This is the same statement as the Yes branch except that bulto_independiente is
                ' 'SI'.
                Dim query_excluir_bulto_porte_referencia As String = "INSERT INTO prts_bulto_espera (origen, destino, largo, alto, ancho, peso, dimensiones, volumen, tipo_bulto, apilable, fragil, paletizado, persona_contacto_origen, persona_contacto_destino, asunto, fecha_entrega, coste_estimado, bulto_independiente, clasificacion, medios_carga, medios_descarga) VALUES ('" & origen & "', '" & destino & "', '" & largo & "', '" & alto & "', '" & ancho & "', '" & peso & "', '" & dimensiones & "', '" & volumen & "', '" & EscaparSql(tipo_bulto) & "', '" & EscaparSql(apilable) & "', '" & EscaparSql(fragil) & "', '" & paletizado & "', '" & EscaparSql(_auth_id) & "', '" & EscaparSql(persona_contacto_destino) & "', '" & EscaparSql(id_asunto) & "', STR_TO_DATE('" & fecha_recogida.ToShortDateString & "', '%d/%m/%Y'), '" & costeestimado.ToString(Globalization.CultureInfo.InvariantCulture) & "', 'SI', '" & EscaparSql(clase) & "', '" & EscaparSql(medios_carga) & "', '" & EscaparSql(medios_descarga) & "')"
                cnx.manipuladorDatos(query_excluir_bulto_porte_referencia)

            Else
                MessageBox.Show("El bulto no se ha generado", "Bulto en Espera")

            End If

            cnx.cerrarConexion()

        End If

    End Sub

    ''' <summary>
    ''' On a Saturday, TextBox81 is labelled and the four fields get the fixed value 7.16 formatted
    ''' to two decimals. On any other day the label is cleared and the fields are reset to 0.
    ''' </summary>
    Private Sub DateTimePicker1_ValueChanged(sender As Object, e As EventArgs) Handles DateTimePicker1.ValueChanged
        Dim day As DayOfWeek = DateTimePicker1.Value.DayOfWeek
        Dim valor As Double = 7.16
        If day = DayOfWeek.Saturday Then
            TextBox81.Text = "Sábado"
            TextBox63.Text = (FormatNumber(valor, 2))
            TextBox62.Text = (FormatNumber(valor, 2))
            TextBox61.Text = (FormatNumber(valor, 2))
            TextBox59.Text = (FormatNumber(valor, 2))
        Else
            TextBox81.Text = ""
            ' The Integer 0 is implicitly converted, so the Text becomes "0".
            TextBox63.Text = 0
            TextBox62.Text = 0
            TextBox61.Text = 0
            TextBox59.Text = 0
        End If
    End Sub
End Class
