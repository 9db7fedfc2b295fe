' Prices shipping options on the Bultos form and wires its option controls, reading rates from
' prts_preciario through the shared connection cnx. fijoNacex and PrecioBaseTNT look up carrier
' prices for a weight and zone and write them into form text boxes. fijoTNT works out surcharge
' amounts from a count in TextBox8 and the provinces of the two selected addresses. The radio
' buttons, Button2 and TextBox8 turn manual price boxes on and off and attach ejecutar_sumas, so
' totals are recalculated elsewhere. Filter rows are built at runtime inside GroupBox1, and the
' percentage left over after all rows is shown in TextBox2.
Imports MySql.Data.MySqlClient

Partial Public Class Bultos
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Prices the NACEX overweight surcharge for the 10:00, 12:00 and 19:00 services from the
    ''' EXCESO rows of the SOLVIREL table.
    ''' </summary>
    Private Sub fijoNacex()
        Try


            ' Nothing at all runs unless TextBox1 is above 1000, so at or below that the three
            ' price boxes keep whatever they last showed; text that does not parse raises
            ' FormatException and ends in the generic handler.
            If Double.Parse(TextBox1.Text) > 1000.0 Then


                Dim tarifa As String = "SOLVIREL"
                Dim precios10 As Double
                Dim precios12 As Double
                Dim precios19 As Double
                ' The boxes are zeroed before the query, so if the lookup fails they show zero
                ' rather than an earlier price.
                TextBox125.Text = FormatNumber(0, 2)
                TextBox126.Text = FormatNumber(0, 2)
                TextBox127.Text = FormatNumber(0, 2)
                ' cnx is opened only when closed and is closed again at the end and in each catch
                ' branch.
                If cnx.isOpen() = False Then
                    cnx.abrirConexion()
                End If
                Dim sentencia As String = "SELECT servicio, precio FROM prts_preciario WHERE agencia='NACEX' and tarifa=@tarifa and adicional='EXCESO' and zona=@zona"
                Dim da As New MySqlDataAdapter(sentencia, cnx.conexion)
                da.SelectCommand.Parameters.AddWithValue("@tarifa", tarifa)
                ' A zone of Nothing is sent as an empty string, so the query then matches rows
                ' whose zona is empty instead of passing a null parameter.
                da.SelectCommand.Parameters.AddWithValue("@zona", If(zona_envio_nacex, ""))
                ' tabla9 is a class field, and Fill adds to the rows it already holds, so the
                ' Clear after the loop is what stops old rows from reaching the next call.
                da.Fill(tabla9)
                ' Rows are matched by their servicio text; if two rows share a service the later
                ' one wins, and a service with no row stays at zero.
                For Each filaNacex In tabla9.Rows
                    If filaNacex("servicio") = "10:00" Then
                        precios10 = filaNacex("precio")
                    ElseIf filaNacex("servicio") = "12:00" Then
                        precios12 = filaNacex("precio")
                    ElseIf filaNacex("servicio") = "19:00" Then
                        precios19 = filaNacex("precio")
                    End If

                Next
                tabla9.Clear()

                ' The order is reversed against the loop: 19:00 goes to TextBox125, 12:00 to
                ' TextBox126 and 10:00 to TextBox127.
                TextBox125.Text = FormatNumber(precios19, 2)
                TextBox126.Text = FormatNumber(precios12, 2)
                TextBox127.Text = FormatNumber(precios10, 2)
                cnx.cerrarConexion()


            End If


        Catch ex As MySqlException
            ' Both catch branches close the connection, so cnx is left closed whether the failure
            ' came from MySQL or from parsing.
            MsgBox("Error numero " & ex.Number & ": " & ex.Message)
            cnx.cerrarConexion()
        Catch ex As Exception
            MsgBox("Error: " & ex.Message)
            cnx.cerrarConexion()
        End Try
    End Sub
    ''' <summary>
    ''' The price is written into sender, and l supplies the service name. The weight comes from
    ''' TextBox8 and must parse as a number, rounded to whole kilograms; otherwise the generic
    ''' handler shows the message.
    ''' </summary>
    Private Function PrecioBaseTNT(ByVal sender As TextBox, ByVal l As Label)
        Try
            If cnx.isOpen() = False Then
                cnx.abrirConexion()
            End If
            Dim servicioTNT As String = l.Text
            Dim agenciaTNT As String = "TNT"
            Dim tarifaTNT As String = "SOLVIREL"
            Dim peso As Integer
            Dim preciobase As Decimal = 0
            Dim preciormd As Decimal = 0
            ' The parsed Double is stored in an Integer, so it is rounded to the nearest even
            ' whole number on a tie: "12.5" gives 12 and "12.6" gives 13.
            peso = Double.Parse(TextBox8.Text)

            ' numBaseTNT and numRmdTNT feed the lookup for ordinary services. pesobaseTNT and
            ' pesormdTNT feed the lookup for "19:00 E_Concert".
            Dim numBaseTNT As Integer = 0
            Dim numRmdTNT As Integer = 0
            Dim pesobaseTNT As Integer = 0
            Dim pesormdTNT As Integer = 0
            ' Above 200 kg, 250 gives numBaseTNT 50, numRmdTNT from (250-50)/10 = 20, pesobaseTNT
            ' 200 and pesormdTNT from (250-200)/50 = 1, each step passed through
            ' funciones.Redondeo with 0 decimals.
            If peso > 200 Then
                numBaseTNT = 50
                numRmdTNT = funciones.Redondeo(((peso - numBaseTNT) / 10), 0)
                pesobaseTNT = 200
                pesormdTNT = funciones.Redondeo(((peso - pesobaseTNT) / 50), 0)
            ElseIf peso > 50 Then
                numBaseTNT = 50
                numRmdTNT = funciones.Redondeo(((peso - numBaseTNT) / 10), 0)
                pesobaseTNT = funciones.Redondeo((peso / 10), 0) * 10

            ElseIf peso > 10 Then
                ' From 11 to 50 kg, both lookups use the weight taken in steps of 5, for example
                ' 20 gives 20 for both, and no additional price is added because both multipliers
                ' stay 0.
                numBaseTNT = funciones.Redondeo(((peso) / 5), 0) * 5
                pesobaseTNT = funciones.Redondeo(((peso) / 5), 0) * 5

            Else

                ' Up to 10 kg, ordinary services look up the exact kilogram row, while E_Concert
                ' still uses the 5-kg step.
                numBaseTNT = peso
                pesobaseTNT = funciones.Redondeo(((peso) / 5), 0) * 5
            End If
            ' The branch is picked by the exact label text, so any other caption is priced as an
            ' ordinary service.
            If l.Text = "19:00 E_Concert" Then
                Dim sentenciabase1 As String = "SELECT precio FROM prts_preciario WHERE agencia= @agencia and tarifa= @tarifa and denominacion= 'DOMESTIC EXPRESS' and servicio='19:00' and adicional IS NULL and  peso=@peso and zona=@zona"
                Dim cmdBase1 As New MySqlCommand(sentenciabase1, cnx.conexion)
                cmdBase1.Parameters.AddWithValue("@agencia", agenciaTNT)
                cmdBase1.Parameters.AddWithValue("@tarifa", tarifaTNT)
                ' The weight is sent as a string parameter.
                cmdBase1.Parameters.AddWithValue("@peso", CType(pesobaseTNT, String))
                cmdBase1.Parameters.AddWithValue("@zona", If(zona_envio_tnt, ""))
                ' lect is a shared reader field; it is closed after each query because a MySQL
                ' connection allows only one open reader at a time, and the next command on cnx
                ' would fail otherwise.
                lect = cmdBase1.ExecuteReader()
                While lect.Read()
                    ' If several rows match, the last one read wins; with no row the base stays 0.
                    preciobase = lect("precio")
                End While
                lect.Close()
                Dim sentenciasuper As String = "SELECT precio FROM prts_preciario WHERE agencia= @agencia and tarifa= @tarifa and denominacion= 'DOMESTIC EXPRESS' and servicio='19:00' and adicional= 'ADICIONAL' and  peso=50 and zona=@zona"
                Dim cmdSuper As New MySqlCommand(sentenciasuper, cnx.conexion)
                cmdSuper.Parameters.AddWithValue("@agencia", agenciaTNT)
                cmdSuper.Parameters.AddWithValue("@tarifa", tarifaTNT)
                cmdSuper.Parameters.AddWithValue("@zona", If(zona_envio_tnt, ""))
                lect = cmdSuper.ExecuteReader()
                While lect.Read()
                    ' The E_Concert supplement is the 50-kg ADICIONAL rate times pesormdTNT. With
                    ' 250 kg that is one unit on top of the 200-kg base.
                    preciormd = lect("precio") * pesormdTNT


                End While
                lect.Close()
            Else
                ' Ordinary services exclude DOMESTIC EXPRESS rows and take the service name from
                ' the label.
                Dim sentenciabase As String = "SELECT precio FROM prts_preciario WHERE agencia= @agencia and tarifa= @tarifa and denominacion<> 'DOMESTIC EXPRESS' and servicio=@servicio  and adicional IS NULL and  peso=@peso and zona=@zona"
                Dim cmdBase As New MySqlCommand(sentenciabase, cnx.conexion)
                cmdBase.Parameters.AddWithValue("@agencia", agenciaTNT)
                cmdBase.Parameters.AddWithValue("@tarifa", tarifaTNT)
                cmdBase.Parameters.AddWithValue("@servicio", If(servicioTNT, ""))
                cmdBase.Parameters.AddWithValue("@peso", CType(numBaseTNT, String))
                cmdBase.Parameters.AddWithValue("@zona", If(zona_envio_tnt, ""))
                lect = cmdBase.ExecuteReader()
                While lect.Read()
                    preciobase = lect("precio")
                End While
                lect.Close()
                Dim sentenciardm As String = "SELECT precio FROM prts_preciario WHERE  agencia= @agencia and tarifa= @tarifa and denominacion<> 'DOMESTIC EXPRESS' and servicio=@servicio and adicional= 'ADICIONAL' and  peso=10 and zona=@zona"
                Dim cmdRdm As New MySqlCommand(sentenciardm, cnx.conexion)
                cmdRdm.Parameters.AddWithValue("@agencia", agenciaTNT)
                cmdRdm.Parameters.AddWithValue("@tarifa", tarifaTNT)
                cmdRdm.Parameters.AddWithValue("@servicio", If(servicioTNT, ""))
                cmdRdm.Parameters.AddWithValue("@zona", If(zona_envio_tnt, ""))
                lect = cmdRdm.ExecuteReader()
                While lect.Read()

                    ' The ordinary supplement is the 10-kg ADICIONAL rate times numRmdTNT. For 120
                    ' kg that is the 50-kg base plus 7 of these units.
                    preciormd = lect("precio") * numRmdTNT

                End While
                lect.Close()
            End If

            ' Val turns the Decimal sum into a Double, and the text is written without the fixed
            ' two decimals used elsewhere. The result reaches the caller only through sender.Text,
            ' since the function sets no return value.
            sender.Text = Val(preciobase + preciormd)
            cnx.cerrarConexion()
        Catch ex As MySqlException
            MsgBox("Error numero " & ex.Number & ": " & ex.Message)
            cnx.cerrarConexion()
        Catch ex As Exception
            MsgBox("Error: " & ex.Message)
            cnx.cerrarConexion()
        End Try
    End Function

    ''' <summary>
    ''' Destination provinces 07, 35 and 38 fill TextBox119–121 and TextBox129 with the count capped
    ''' at 50. Origin provinces 35 and 38 fill TextBox122–124 and TextBox128 with twice the count.
    ''' Every other case writes zero.
    ''' </summary>
    Private Sub fijoTNT()
        Try
            'creamos variables para almacenar precios por bulto, segun la cantidad 
            ' de estos y dependiendo del destino y servicio
            Dim numBultos As Integer = 0
            Dim kgMATotalesLocal As Double = 0
            Dim kgMATotales As Double = 0
            Dim kgMATotalesExt As Double = 0

            Dim kgDPotalesExt As Double = 0
            Dim kgDPotales As Double = 0
            Dim kgDPotalesLocal As Double = 0

            Dim provIni As Integer
            Dim provDes As Integer

            ' The parsed value is rounded into an Integer, the same way as in PrecioBaseTNT.
            numBultos = Double.Parse(TextBox8.Text)
            ' dependiendo del numero de bultos, multiplicamos el precio por bulto de cada servico dependiendo de donde se envie
            If numBultos > 50 Then
                kgMATotalesLocal = 1 * 50
                kgMATotales = 1 * 50
                kgMATotalesExt = 1 * 50
            Else
                kgMATotalesLocal = 1 * numBultos
                kgMATotales = 1 * numBultos
                kgMATotalesExt = 1 * numBultos
            End If

            ' The second group is not capped: a count of 60 gives 120.
            kgDPotalesExt = 2 * numBultos
            kgDPotales = 2 * numBultos
            kgDPotalesLocal = 2 * numBultos

            If cnx.isOpen() = False Then
                cnx.abrirConexion()
            End If

            'averiguo el codigo de provincia de origen(cargar)
            Dim sentenciaprovi As String = "SELECT p.cod_prov FROM provincias AS p
LEFT JOIN prts_direcciones_envio AS de ON de.provincia=p.provincia
WHERE de.id_direccionDelegacion= @id"
            Dim cmdProvi As New MySqlCommand(sentenciaprovi, cnx.conexion)
            ' If the selected address has no matching province row, provIni stays 0, and 0 matches
            ' none of the codes below.
            cmdProvi.Parameters.AddWithValue("@id", ComboBox1.SelectedValue)
            lect = cmdProvi.ExecuteReader()
            While lect.Read()

                ' cod_prov is stored in an Integer, and the last row read wins.
                provIni = lect("cod_prov")

            End While
            lect.Close()
            'cargar provincia de destino
            Dim sentenciaprovre As String = "SELECT p.cod_prov FROM provincias AS p
LEFT JOIN prts_direcciones_envio AS de ON de.provincia=p.provincia
WHERE de.id_direccionDelegacion= @id"
            Dim cmdProvre As New MySqlCommand(sentenciaprovre, cnx.conexion)
            cmdProvre.Parameters.AddWithValue("@id", ComboBox2.SelectedValue)
            lect = cmdProvre.ExecuteReader()
            While lect.Read()

                provDes = lect("cod_prov")

            End While
            lect.Close()
            ' Because provDes is an Integer, each string is converted to a number for the
            ' comparison, so "07" matches 7.
            If provDes = "07" Or provDes = "35" Or provDes = "38" Then
                TextBox119.Text = FormatNumber(kgMATotalesLocal, 2)
                TextBox120.Text = FormatNumber(kgMATotales, 2)
                TextBox121.Text = FormatNumber(kgMATotalesExt, 2)

                TextBox129.Text = FormatNumber(kgMATotalesLocal, 2)
            Else
                TextBox119.Text = FormatNumber(0, 2)
                TextBox120.Text = FormatNumber(0, 2)
                TextBox121.Text = FormatNumber(0, 2)

                TextBox129.Text = FormatNumber(0, 2)
            End If
            ' The origin check covers only 35 and 38; an origin of 07 writes zeros.
            If provIni = "35" Or provIni = "38" Then
                TextBox122.Text = FormatNumber(kgDPotalesExt, 2)
                TextBox123.Text = FormatNumber(kgDPotales, 2)
                TextBox124.Text = FormatNumber(kgDPotalesLocal, 2)

                TextBox128.Text = FormatNumber(kgDPotalesExt, 2)
            Else
                TextBox122.Text = FormatNumber(0, 2)
                TextBox123.Text = FormatNumber(0, 2)
                TextBox124.Text = FormatNumber(0, 2)

                TextBox128.Text = FormatNumber(0, 2)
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
    ''' The handler acts only when the button becomes checked; unchecking leaves the boxes and
    ''' handlers as they are.
    ''' </summary>
    Private Sub RadioButton15_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles RadioButton15.CheckedChanged
        If RadioButton15.Checked = True Then
            TextBox31.Enabled = True
            TextBox30.Enabled = True
            TextBox29.Enabled = True
            TextBox28.Enabled = True
            TextBox27.Enabled = True
            TextBox60.Enabled = True
            TextBox55.Enabled = True
            TextBox50.Enabled = True
            TextBox43.Enabled = True
            TextBox76.Enabled = True
            TextBox90.Enabled = True
            TextBox95.Enabled = True
            TextBox100.Enabled = True

            ' AddHandler adds a new subscription every time it runs, so each repeated check makes
            ' one text change call ejecutar_sumas once more.
            AddHandler TextBox31.TextChanged, AddressOf ejecutar_sumas
            AddHandler TextBox30.TextChanged, AddressOf ejecutar_sumas
            AddHandler TextBox29.TextChanged, AddressOf ejecutar_sumas
            AddHandler TextBox28.TextChanged, AddressOf ejecutar_sumas
            AddHandler TextBox27.TextChanged, AddressOf ejecutar_sumas
            AddHandler TextBox60.TextChanged, AddressOf ejecutar_sumas
            AddHandler TextBox55.TextChanged, AddressOf ejecutar_sumas
            AddHandler TextBox50.TextChanged, AddressOf ejecutar_sumas
            AddHandler TextBox43.TextChanged, AddressOf ejecutar_sumas
            AddHandler TextBox76.TextChanged, AddressOf ejecutar_sumas
            AddHandler TextBox90.TextChanged, AddressOf ejecutar_sumas
            AddHandler TextBox95.TextChanged, AddressOf ejecutar_sumas
            AddHandler TextBox100.TextChanged, AddressOf ejecutar_sumas

            Button2.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' This does the same thing as RadioButton15, so either option opens the same thirteen boxes.
    ''' </summary>
    Private Sub RadioButton14_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles RadioButton14.CheckedChanged
        If RadioButton14.Checked = True Then
            TextBox31.Enabled = True
            TextBox30.Enabled = True
            TextBox29.Enabled = True
            TextBox28.Enabled = True
            TextBox27.Enabled = True
            TextBox60.Enabled = True
            TextBox55.Enabled = True
            TextBox50.Enabled = True
            TextBox43.Enabled = True
            TextBox76.Enabled = True
            TextBox90.Enabled = True
            TextBox95.Enabled = True
            TextBox100.Enabled = True

            AddHandler TextBox31.TextChanged, AddressOf ejecutar_sumas
            AddHandler TextBox30.TextChanged, AddressOf ejecutar_sumas
            AddHandler TextBox29.TextChanged, AddressOf ejecutar_sumas
            AddHandler TextBox28.TextChanged, AddressOf ejecutar_sumas
            AddHandler TextBox27.TextChanged, AddressOf ejecutar_sumas
            AddHandler TextBox60.TextChanged, AddressOf ejecutar_sumas
            AddHandler TextBox55.TextChanged, AddressOf ejecutar_sumas
            AddHandler TextBox50.TextChanged, AddressOf ejecutar_sumas
            AddHandler TextBox43.TextChanged, AddressOf ejecutar_sumas
            AddHandler TextBox76.TextChanged, AddressOf ejecutar_sumas
            AddHandler TextBox90.TextChanged, AddressOf ejecutar_sumas
            AddHandler TextBox95.TextChanged, AddressOf ejecutar_sumas
            AddHandler TextBox100.TextChanged, AddressOf ejecutar_sumas

            Button2.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Resets the manual price option by unchecking the six option buttons, locking the thirteen
    ''' boxes and Button2, and setting the boxes to 0.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button2.Click
        RadioButton14.Checked = False
        RadioButton15.Checked = False
        RadioButton1.Checked = False
        RadioButton2.Checked = False
        RadioButton7.Checked = False
        RadioButton8.Checked = False


        TextBox31.Enabled = False
        TextBox30.Enabled = False
        TextBox29.Enabled = False
        TextBox28.Enabled = False
        TextBox27.Enabled = False
        TextBox60.Enabled = False
        TextBox55.Enabled = False
        TextBox50.Enabled = False
        TextBox43.Enabled = False
        TextBox76.Enabled = False
        TextBox90.Enabled = False
        TextBox95.Enabled = False
        TextBox100.Enabled = False
        Button2.Enabled = False
        ' The handlers attached by the radio buttons are not removed, so each box whose value
        ' changes to 0 raises TextChanged and runs ejecutar_sumas.
        TextBox31.Text = 0
        TextBox30.Text = 0
        TextBox29.Text = 0
        TextBox28.Text = 0
        TextBox27.Text = 0
        TextBox60.Text = 0
        TextBox55.Text = 0
        TextBox50.Text = 0
        TextBox43.Text = 0
        TextBox76.Text = 0
        TextBox90.Text = 0
        TextBox95.Text = 0
        TextBox100.Text = 0

    End Sub

    Private Sub TextBox8_LostFocus(ByVal sender As Object, ByVal e As EventArgs) Handles TextBox8.LostFocus
        ' Pricing waits until TextBox4, TextBox5, TextBox6 and TextBox8 all hold text.
        If TextBox4.Text <> "" And TextBox5.Text <> "" And TextBox6.Text <> "" And TextBox8.Text <> "" Then
            MRW_SEUR()
            ' Val reads the leading number and gives 0 for text that does not start with one, so
            ' such input disables both check boxes.
            If Val(TextBox8.Text) > 40 Then
                CheckBox3.Enabled = True
                CheckBox4.Enabled = True
            Else
                CheckBox3.Enabled = False
                CheckBox4.Enabled = False
            End If

            ' The event's handler list is fixed when it is raised, so ejecutar_sumas first runs on
            ' the next LostFocus; every qualifying focus loss adds one more subscription.
            AddHandler TextBox8.LostFocus, AddressOf ejecutar_sumas
        End If

    End Sub
    ''' <summary>
    ''' Checking one box sets tiponopaletizado and unchecks the other. That uncheck runs the other
    ''' handler first, so NopaletizadoSEUR runs twice, both times with the new type; unchecking both
    ''' leaves the last type in place.
    ''' </summary>
    Private Sub CheckBox3_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles CheckBox3.CheckedChanged
        If CheckBox3.Checked Then
            tiponopaletizado = "A"
            CheckBox4.Checked = False
        End If
        NopaletizadoSEUR()

    End Sub
    Private Sub CheckBox4_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles CheckBox4.CheckedChanged
        If CheckBox4.Checked Then
            tiponopaletizado = "B"
            CheckBox3.Checked = False

        End If
        NopaletizadoSEUR()
    End Sub
    ''' <summary>
    ''' Builds one filter row in GroupBox1 with a delete button, a subject list, two labels and a
    ''' percentage box, then moves the next row down.
    ''' </summary>
    Public Sub crearGroupBox()
        Try

            Dim GB As New GroupBox
            ' Each name suffix is the control count before the add, so inside a row the controls
            ' are numbered 0 to 4 in creation order.
            GB.Name = "GroupboxFiltro" & GroupBox1.Controls.Count
            GB.Height = 40
            GB.Width = 333
            ' posicion is shared between rows and moves on by incr_posicion only after the row is
            ' built.
            GB.Location = New Point(6, posicion)
            GB.Text = ""
            GB.Visible = True
            GroupBox1.Controls.Add(GB)


            Dim Delete As New Button
            Delete.Name = "ButtonFiltro" & GB.Controls.Count
            Delete.Height = 22
            Delete.Width = 28
            Delete.Location = New Point(272, 13)
            Delete.Visible = True
            Delete.Text = "-"
            AddHandler Delete.Click, AddressOf EliminarFiltro
            GB.Controls.Add(Delete)


            Dim listadesp As New ComboBox
            listadesp.Name = "ControlboxFiltro" & GB.Controls.Count
            listadesp.Location = New Point(49, 13)
            listadesp.Visible = True
            listadesp.Height = 21
            listadesp.Width = 100
            listadesp.DropDownWidth = 100
            With listadesp
                ' Each row gets its own BindingSource over tabla, so choosing a subject in one
                ' list does not move the selection in the other rows.
                Dim BS As New BindingSource

                BS.DataSource = tabla
                .DataSource = BS
                .DisplayMember = "asunto"
                .ValueMember = "id_asunto"
                GB.Controls.Add(listadesp)
            End With
            ' ResetText runs after binding, so it clears the text the binding put in the box.
            listadesp.ResetText()


            Dim labelgb As New Label
            labelgb.Name = "labelFiltro" & GB.Controls.Count
            labelgb.AutoSize = True
            labelgb.Location = New Point(5, 18)
            labelgb.Visible = True
            labelgb.Text = "Asunto"
            GB.Controls.Add(labelgb)


            Dim labelgb2 As New Label
            labelgb2.Name = "labelFiltro" & GB.Controls.Count
            labelgb2.AutoSize = True
            labelgb2.Location = New Point(158, 18)
            labelgb2.Visible = True
            labelgb2.Text = "Porcentaje"
            GB.Controls.Add(labelgb2)

            Dim TX As New TextBox
            TX.Name = "TextboxFiltro" & GB.Controls.Count
            TX.Height = 20
            TX.Width = 47
            TX.Location = New Point(219, 13)
            TX.Visible = True
            ' Typing a percentage triggers sumarporcent.
            AddHandler TX.TextChanged, AddressOf sumarporcent
            GB.Controls.Add(TX)

            ' contarasunt runs after the new row is in GroupBox1, so the new row is included.
            contarasunt()
            posicion = posicion + incr_posicion

        Catch Ex As Exception
            MsgBox("Error: " & Ex.Message)
        End Try
    End Sub

    Private Sub Button3_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button3.Click
        CrearGroupBox()
    End Sub

    Private Sub EliminarFiltro(ByVal sender As Object, ByVal e As EventArgs)
        Try
            ' The button's parent is its row GroupBox, so the whole row is removed, and disposed
            ' once the click that removed it is over.
            GroupBox1.Controls.Remove(sender.parent)
            BeginInvoke(New MethodInvoker(AddressOf CType(sender.parent, Control).Dispose))
            ' ReordenarFiltros runs after the removal, so it sees only the remaining rows.
            ReordenarFiltros()
            Dim sumaporcent As Integer = 0
            ' Only GroupBox children are summed. valor is reset for each control, and the last
            ' TextBox found in a row gives that row's value.
            For Each c As Control In GroupBox1.Controls
                Dim valor As Integer = 0
                If TypeOf c Is GroupBox Then

                    For Each t As Control In c.Controls

                        If TypeOf t Is TextBox Then
                            If t.Name <> "TextBox2" Then
                                ' Val gives a Double that is rounded into an Integer, so "12.5"
                                ' counts as 12 and "13.5" counts as 14.
                                valor = Val(t.Text)
                            End If
                        End If
                    Next
                    sumaporcent = sumaporcent + valor
                End If
            Next
            ' The remainder is shown in TextBox2: rows of 30 and 45 leave 25, and a total above
            ' 100 gives a negative number.
            TextBox2.Text = 100 - sumaporcent

        Catch ex As Exception
            MsgBox("Error: " & ex.Message)
        End Try
    End Sub

End Class
