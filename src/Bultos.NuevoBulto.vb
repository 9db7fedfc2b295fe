Imports MySql.Data.MySqlClient
Imports System.Data
Imports System.Data.SqlClient
Imports System
Partial Public Class Bultos
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Saves the bulto described on the form as a new prts_bultos row for the porte in TextBox45
    ''' and the revision in TextBox46. It then attaches the pending prts_bulto_espera rows of that
    ''' porte and revision that still have no id_bulto. Rows marked "NO" are pointed at the latest
    ''' bulto id. Rows marked "SI" are first copied into the form, inserted as their own bulto and
    ''' then pointed at that new id.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click

        ' A failure at any step jumps to the Catch blocks and skips every later step, including
        ' the pending-row updates. Statements already sent before the failure are not rolled back
        ' by anything in this method.
        Try


            ' Opens the shared connection only when it is not already open; the same guard appears
            ' before each later block of database work.
            If Not cnx.isOpen Then
                cnx.abrirConexion()
            End If

            ' Apilable and Fragil have no fallback. If no radio button in GroupBox4 or GroupBox5
            ' is checked, FirstOrDefault returns Nothing and reading its Text in the insert
            ' throws. The general Catch then reports it and no row is written.
            Dim CheckedRadioButtonApilable = GroupBox4.Controls.OfType(Of RadioButton).FirstOrDefault(Function(r) r.Checked)
            Dim CheckedRadioButtonFragil = GroupBox5.Controls.OfType(Of RadioButton).FirstOrDefault(Function(r) r.Checked)
            ' Aereo/maritimo, tipo_contenedor and clasificacion fall back to the text "No aplica"
            ' when their group has no checked button, so those columns always receive a string.
            Dim CheckedRadioButtonAereoMaritimo = GroupBox10.Controls.OfType(Of RadioButton).FirstOrDefault(Function(r) r.Checked)
            Dim aereo_maritimo As String
            If CheckedRadioButtonAereoMaritimo Is Nothing Then
                aereo_maritimo = "No aplica"
            Else
                aereo_maritimo = CheckedRadioButtonAereoMaritimo.Text
            End If
            Dim CheckedRadioButtonTipoContenedor = GroupBox8.Controls.OfType(Of RadioButton).FirstOrDefault(Function(r) r.Checked)
            Dim tipo_contenedor As String
            If CheckedRadioButtonTipoContenedor Is Nothing Then
                tipo_contenedor = "No aplica"
            Else
                tipo_contenedor = CheckedRadioButtonTipoContenedor.Text
            End If
            ' Tipo de bulto has no fallback either; an unchecked group makes the insert throw
            ' before anything is written.
            Dim CheckedRadioButtonTipoBulto = GroupBoxBultosDatosRecogida.Controls.OfType(Of RadioButton).FirstOrDefault(Function(r) r.Checked)
            ' The documentacion column gets CheckBox1's caption when it is ticked and "No"
            ' otherwise.
            Dim CheckBoxDocumentacionTextoDocumentacion As String
            If CheckBox1.Checked = True Then
                CheckBoxDocumentacionTextoDocumentacion = CheckBox1.Text
            Else
                CheckBoxDocumentacionTextoDocumentacion = "No"
            End If
            ' The package-state value is decided in two passes: first CheckBox3's caption or
            ' "Correcto", then CheckBox4 overrides. Both ticked gives CheckBox4's caption, only
            ' CheckBox3 gives its caption, and neither gives "Correcto". The result is sent to the
            ' paletizado column.
            Dim CheckBoxEstadoPaquetesTextoEstadoPaquetes As String
            If CheckBox3.Checked = True Then
                CheckBoxEstadoPaquetesTextoEstadoPaquetes = CheckBox3.Text
            Else
                CheckBoxEstadoPaquetesTextoEstadoPaquetes = "Correcto"
            End If
            ' The ElseIf resets to "Correcto" only when neither box is ticked, so a ticked
            ' CheckBox3 survives an unticked CheckBox4.
            If CheckBox4.Checked = True Then
                CheckBoxEstadoPaquetesTextoEstadoPaquetes = CheckBox4.Text
            ElseIf CheckBox3.Checked = False Then
                CheckBoxEstadoPaquetesTextoEstadoPaquetes = "Correcto"
            End If

            If Not cnx.isOpen Then
                cnx.abrirConexion()
            End If

            ' Clasificacion comes from the checked button of this group, or "No aplica" when none
            ' is checked.
            Dim CheckedRadioButtonClase = GroupBoxClasificacionEnvioAsuntoDatosGenerales.Controls.OfType(Of RadioButton).FirstOrDefault(Function(r) r.Checked)
            Dim clase As String
            If CheckedRadioButtonClase Is Nothing Then
                clase = "No aplica"
            Else
                clase = CheckedRadioButtonClase.Text
            End If

            ' The 84 placeholders @p0 to @p83 match the column list one for one, and the arguments
            ' to manipuladorDatos follow the same order. Adding or removing a column means
            ' changing the column list, the VALUES list and the argument list at the same
            ' position.
            Dim consultabulto = "INSERT INTO prts_bultos (id_porte_cabecera, revision_porte, id_ruta, origen, destino, largo, alto, ancho, peso, dimensiones, volumen, tipo_bulto, apilable, fragil, documentacion, medios_carga, medios_descarga, aereo_maritimo, paletizado, tipo_contenedor, orden_bulto, clasificacion, MRW_0830pb, MRW_1000pb, MRW_1200pb, MRW_1400pb, MRW_1900pb, MRW_0830s40_60, MRW_1000s40_60, MRW_1200s40_60, MRW_1400s40_60, MRW_1900s40_60, MRW_0830s60_80, MRW_1000s60_80, MRW_1200s60_80, MRW_1400s60_80, MRW_1900s60_80, MRW_0830sa_m, MRW_1000sa_m, MRW_1200sa_m, MRW_1400sa_m, MRW_1900sa_m, MRW_0830sotros, MRW_1000sotros, MRW_1200sotros, MRW_1400sotros, MRW_1900sotros, SEUR_0830pb, SEUR_1000pb, SEUR_1330pb, SEUR_1900pb, SEUR_0830sfijo, SEUR_1000sfijo, SEUR_1330sfijo, SEUR_1900sfijo, SEUR_0830scomb, SEUR_1000scomb, SEUR_1330scomb, SEUR_1900scomb, SEUR_0830sa_m, SEUR_1000sa_m, SEUR_1330sa_m, SEUR_1900sa_m, SEUR_0830sotros, SEUR_1000sotros, SEUR_1330sotros, SEUR_1900sotros, SEUR_0830ssabado, SEUR_1000ssabado, SEUR_1330ssabado, SEUR_1900ssabado, SEUR_0830s3000, SEUR_1000s3000, SEUR_1330s3000, SEUR_1900s3000, SEUR_0830snpal, SEUR_1000snpal, SEUR_1330snpal, SEUR_1900snpal, Camionpb, Camions1, Camions2, Camionsa_m, PersonaDestino)
        VALUES(@p0, @p1, @p2, @p3, @p4, @p5, @p6, @p7, @p8, @p9, @p10, @p11, @p12, @p13, @p14, @p15, @p16, @p17, @p18, @p19, @p20, @p21, @p22, @p23, @p24, @p25, @p26, @p27, @p28, @p29, @p30, @p31, @p32, @p33, @p34, @p35, @p36, @p37, @p38, @p39, @p40, @p41, @p42, @p43, @p44, @p45, @p46, @p47, @p48, @p49, @p50, @p51, @p52, @p53, @p54, @p55, @p56, @p57, @p58, @p59, @p60, @p61, @p62, @p63, @p64, @p65, @p66, @p67, @p68, @p69, @p70, @p71, @p72, @p73, @p74, @p75, @p76, @p77, @p78, @p79, @p80, @p81, @p82, @p83)"

            ' For TextBox1, dots are removed and the comma becomes a dot, so "1.234,5" is sent as
            ' "1234.5". TextBox10 and every cost box only swap commas for dots, so "0,75" becomes
            ' "0.75". Empty boxes send 0, and empty carga/descarga send "Sin especificar". Ids and
            ' dimensions go through Val, which stops at the first unreadable character, so "12,5"
            ' becomes 12. orden_bulto is TextBox3 plus one: "3" gives 4 and empty gives 1.
            ' PersonaDestino takes ComboBox3's displayed text.
            cnx.manipuladorDatos(consultabulto, Val(TextBox45.Text), Val(TextBox46.Text), Val(TextBox86.Text), ComboBox1.SelectedValue, ComboBox2.SelectedValue, Val(TextBox4.Text), Val(TextBox5.Text), Val(TextBox6.Text), Val(TextBox8.Text), IIf(TextBox1.Text = "", 0, TextBox1.Text.Replace(".", "").Replace(",", ".")), IIf(TextBox10.Text = "", 0, TextBox10.Text.Replace(",", ".")), CheckedRadioButtonTipoBulto.Text, CheckedRadioButtonApilable.Text, CheckedRadioButtonFragil.Text, CheckBoxDocumentacionTextoDocumentacion, IIf(TextBox9.Text = "", "Sin especificar", TextBox9.Text), IIf(TextBox25.Text = "", "Sin especificar", TextBox25.Text), aereo_maritimo, CheckBoxEstadoPaquetesTextoEstadoPaquetes, tipo_contenedor, Val(IIf(TextBox3.Text = "", 0, TextBox3.Text) + 1), clase, IIf(TextBox11.Text = "", 0, TextBox11.Text.Replace(",", ".")), IIf(TextBox12.Text = "", 0, TextBox12.Text.Replace(",", ".")), IIf(TextBox13.Text = "", 0, TextBox13.Text.Replace(",", ".")), IIf(TextBox14.Text = "", 0, TextBox14.Text.Replace(",", ".")), IIf(TextBox15.Text = "", 0, TextBox15.Text.Replace(",", ".")), IIf(TextBox20.Text = "", 0, TextBox20.Text.Replace(",", ".")), IIf(TextBox19.Text = "", 0, TextBox19.Text.Replace(",", ".")), IIf(TextBox18.Text = "", 0, TextBox18.Text.Replace(",", ".")), IIf(TextBox17.Text = "", 0, TextBox17.Text.Replace(",", ".")), IIf(TextBox16.Text = "", 0, TextBox16.Text.Replace(",", ".")), IIf(TextBox26.Text = "", 0, TextBox26.Text.Replace(",", ".")), IIf(TextBox24.Text = "", 0, TextBox24.Text.Replace(",", ".")), IIf(TextBox23.Text = "", 0, TextBox23.Text.Replace(",", ".")), IIf(TextBox22.Text = "", 0, TextBox22.Text.Replace(",", ".")), IIf(TextBox21.Text = "", 0, TextBox21.Text.Replace(",", ".")), IIf(TextBox31.Text = "", 0, TextBox31.Text.Replace(",", ".")), IIf(TextBox30.Text = "", 0, TextBox30.Text.Replace(",", ".")), IIf(TextBox29.Text = "", 0, TextBox29.Text.Replace(",", ".")), IIf(TextBox28.Text = "", 0, TextBox28.Text.Replace(",", ".")), IIf(TextBox27.Text = "", 0, TextBox27.Text.Replace(",", ".")), IIf(TextBox36.Text = "", 0, TextBox36.Text.Replace(",", ".")), IIf(TextBox35.Text = "", 0, TextBox35.Text.Replace(",", ".")), IIf(TextBox34.Text = "", 0, TextBox34.Text.Replace(",", ".")), IIf(TextBox33.Text = "", 0, TextBox33.Text.Replace(",", ".")), IIf(TextBox32.Text = "", 0, TextBox32.Text.Replace(",", ".")), IIf(TextBox73.Text = "", 0, TextBox73.Text.Replace(",", ".")), IIf(TextBox72.Text = "", 0, TextBox72.Text.Replace(",", ".")), IIf(TextBox71.Text = "", 0, TextBox71.Text.Replace(",", ".")), IIf(TextBox69.Text = "", 0, TextBox69.Text.Replace(",", ".")), IIf(TextBox68.Text = "", 0, TextBox68.Text.Replace(",", ".")), IIf(TextBox67.Text = "", 0, TextBox67.Text.Replace(",", ".")), IIf(TextBox66.Text = "", 0, TextBox66.Text.Replace(",", ".")), IIf(TextBox64.Text = "", 0, TextBox64.Text.Replace(",", ".")), IIf(TextBox85.Text = "", 0, TextBox85.Text.Replace(",", ".")), IIf(TextBox84.Text = "", 0, TextBox84.Text.Replace(",", ".")), IIf(TextBox83.Text = "", 0, TextBox83.Text.Replace(",", ".")), IIf(TextBox82.Text = "", 0, TextBox82.Text.Replace(",", ".")), IIf(TextBox60.Text = "", 0, TextBox60.Text.Replace(",", ".")), IIf(TextBox55.Text = "", 0, TextBox55.Text.Replace(",", ".")), IIf(TextBox50.Text = "", 0, TextBox50.Text.Replace(",", ".")), IIf(TextBox43.Text = "", 0, TextBox43.Text.Replace(",", ".")), IIf(TextBox75.Text = "", 0, TextBox75.Text.Replace(",", ".")), IIf(TextBox74.Text = "", 0, TextBox74.Text.Replace(",", ".")), IIf(TextBox70.Text = "", 0, TextBox70.Text.Replace(",", ".")), IIf(TextBox65.Text = "", 0, TextBox65.Text.Replace(",", ".")), IIf(TextBox63.Text = "", 0, TextBox63.Text.Replace(",", ".")), IIf(TextBox62.Text = "", 0, TextBox62.Text.Replace(",", ".")), IIf(TextBox61.Text = "", 0, TextBox61.Text.Replace(",", ".")), IIf(TextBox59.Text = "", 0, TextBox59.Text.Replace(",", ".")), IIf(TextBox58.Text = "", 0, TextBox58.Text.Replace(",", ".")), IIf(TextBox57.Text = "", 0, TextBox57.Text.Replace(",", ".")), IIf(TextBox56.Text = "", 0, TextBox56.Text.Replace(",", ".")), IIf(TextBox54.Text = "", 0, TextBox54.Text.Replace(",", ".")), IIf(TextBox53.Text = "", 0, TextBox53.Text.Replace(",", ".")), IIf(TextBox52.Text = "", 0, TextBox52.Text.Replace(",", ".")), IIf(TextBox51.Text = "", 0, TextBox51.Text.Replace(",", ".")), IIf(TextBox49.Text = "", 0, TextBox49.Text.Replace(",", ".")), IIf(TextBox79.Text = "", 0, TextBox79.Text.Replace(",", ".")), IIf(TextBox78.Text = "", 0, TextBox78.Text.Replace(",", ".")), IIf(TextBox77.Text = "", 0, TextBox77.Text.Replace(",", ".")), IIf(TextBox76.Text = "", 0, TextBox76.Text.Replace(",", ".")), ComboBox3.Text)
            'FIN COSTE
            coste_bultos(GroupBox3)

            ' coste_bultos runs after the insert, once for each of GroupBox3, GroupBox14,
            ' GroupBox6 and GroupBox15 in that order. The same four calls repeat after each
            ' independent insert below.
            coste_bultos(GroupBox14)
            coste_bultos(GroupBox6)
            coste_bultos(GroupBox15)

            If Not cnx.isOpen Then
                cnx.abrirConexion()
            End If

            ' Counts this porte's rows with a non-null orden_bulto and writes the count into
            ' TextBox3; the next insert uses that count plus one. With three rows saved, TextBox3
            ' becomes "3" and the next bulto gets order 4. The filter is on the porte only, not
            ' the revision, and the aggregate returns a single row, so the loop sets TextBox3
            ' once.
            Dim consultafilas = "SELECT orden_bulto, COUNT(orden_bulto)
FROM prts_bultos WHERE id_porte_cabecera=" & Val(TextBox45.Text)
            lect = cnx.consulta(consultafilas)

            While lect.Read()
                TextBox3.Text = lect.Item("COUNT(orden_bulto)")
            End While
            lect.Close()

            ' Takes the highest id_bulto of this porte as the id of the row just inserted and
            ' keeps it in the form field nuevobulto. The pending-row updates below write that
            ' value into prts_bulto_espera.id_bulto. It identifies the new row only if no row of
            ' this porte with a larger id was added in between.
            Dim consultanuevobulto = "SELECT MAX(id_bulto)
FROM prts_bultos WHERE id_porte_cabecera=" & Val(TextBox45.Text)
            lect = cnx.consulta(consultanuevobulto)

            While lect.Read()
                nuevobulto = lect.Item("MAX(id_bulto)")
            End While
            lect.Close()



            'CONFIGURAR CÓDIGO DE COSTE DE BULTO SIN RECOGIDA EN FUNCIÓN DE SI EL GERENTE ES DO O NO
            repartocostebulto()
            'FIN COSTE

            extraer_bultos()

            If Not cnx.isOpen Then
                cnx.abrirConexion()
            End If
            ' Loads the pending rows of this porte and revision that are not yet linked to any
            ' bulto.
            Dim dtt As New DataTable
            Dim sqlBuscart As String = "SELECT bl_es.*
FROM prts_bulto_espera As bl_es
WHERE id_porte_propio = @idporte AND revision = @revision AND id_bulto IS NULL"
            ' The adapter runs on cnx.conexion, the same connection the guard above opens.
            Dim dasbr As New MySqlDataAdapter(sqlBuscart, cnx.conexion)
            ' Both parameters get the raw text of TextBox45 and TextBox46, whereas the insert
            ' sends these two values through Val.
            dasbr.SelectCommand.Parameters.AddWithValue("@idporte", TextBox45.Text)
            dasbr.SelectCommand.Parameters.AddWithValue("@revision", TextBox46.Text)
            dasbr.Fill(dtt)

            ' Rows are handled in DataTable order, and each "SI" row replaces nuevobulto with the
            ' id of its own new bulto. A "NO" row that comes after a "SI" row is therefore linked
            ' to that independent bulto rather than to the one from the first insert. Rows whose
            ' bulto_independiente is neither "NO" nor "SI" stay unlinked.
            For Each dr2 In dtt.Rows
                If dr2("bulto_independiente") = "NO" Then
                    Dim idespera As Integer = dr2("id_bulto_espera")
                    ' Links the pending row to nuevobulto and stamps fecha_envio from
                    ' DateTimePicker1. ToShortDateString follows the machine's culture while
                    ' STR_TO_DATE parses '%d/%m/%Y'. The two agree only where the short date
                    ' pattern is day, month, year separated by slashes.
                    Dim recogidaconsultaNOcomboboxespera = "UPDATE prts_bulto_espera SET fecha_envio= STR_TO_DATE('" + DateTimePicker1.Value.ToShortDateString() + "', '%d/%m/%Y'), id_bulto= " + nuevobulto.ToString() + " WHERE id_bulto_espera = " & idespera & ""
                    cnx.manipuladorDatos(recogidaconsultaNOcomboboxespera)

                ElseIf dr2("bulto_independiente") = "SI" Then

                    ' An independent row becomes its own bulto: its stored values are pushed into
                    ' the form controls, then the same insert as above is repeated from the form.
                    ' idespera is read first so the update at the end targets this pending row.
                    Dim idespera As Integer = dr2("id_bulto_espera")
                    ' Origen, destino and contact are set through SelectedValue. The insert then
                    ' reads whatever the combo boxes hold afterwards: SelectedValue for origen and
                    ' destino, and the displayed text of ComboBox3 for PersonaDestino.
                    ComboBox1.SelectedValue = dr2("origen")
                    ComboBox2.SelectedValue = dr2("destino")
                    ComboBox3.SelectedValue = dr2("persona_contacto_destino")
                    ComboBoxAsuntoDatosGenerales.SelectedValue = dr2("asunto")
                    TextBox2.Text = "100"
                    TextBox4.Text = dr2("largo")
                    TextBox5.Text = dr2("alto")
                    TextBox6.Text = dr2("ancho")
                    TextBox8.Text = dr2("peso")
                    ' Only dimensions, weight, loading means, the combo boxes and the radio groups
                    ' are reloaded from the pending row. Documentacion, aereo_maritimo,
                    ' paletizado, tipo_contenedor, dimensiones, volumen and all cost boxes keep
                    ' the values used for the first insert.
                    TextBox9.Text = dr2("medios_carga")
                    TextBox25.Text = dr2("medios_descarga")
                    TextBox8.Text = dr2("peso")
                    ' Each of these loops checks the radio button whose caption equals the stored
                    ' text. A stored value that matches no caption leaves the group's previous
                    ' choice checked, and that choice is what the insert uses.
                    For Each ctrl As Control In GroupBox4.Controls
                        If TypeOf ctrl Is RadioButton Then
                            Dim rbChk As RadioButton
                            rbChk = ctrl

                            If rbChk.Text = dr2("apilable") Then
                                rbChk.Checked = True

                            End If
                        End If
                    Next
                    For Each ctrl As Control In GroupBox5.Controls
                        If TypeOf ctrl Is RadioButton Then
                            Dim rbChk As RadioButton
                            rbChk = ctrl

                            If rbChk.Text = dr2("fragil") Then
                                rbChk.Checked = True

                            End If
                        End If
                    Next
                    For Each ctrl As Control In GroupBox4.Controls
                        If TypeOf ctrl Is RadioButton Then
                            Dim rbChk As RadioButton
                            rbChk = ctrl

                            If rbChk.Text = dr2("apilable") Then
                                rbChk.Checked = True

                            End If
                        End If
                    Next
                    ' The tipo_bulto caption must match the stored text exactly for the new bulto
                    ' to take the pending row's type.
                    For Each ctrl As Control In GroupBoxBultosDatosRecogida.Controls
                        If TypeOf ctrl Is RadioButton Then
                            Dim rbChk As RadioButton
                            rbChk = ctrl

                            If rbChk.Text = dr2("tipo_bulto") Then
                                rbChk.Checked = True

                            End If
                        End If
                    Next
                    ' Clasificacion is matched the same way; with no match the earlier selection,
                    ' or "No aplica" if none, is kept.
                    For Each ctrl As Control In GroupBoxClasificacionEnvioAsuntoDatosGenerales.Controls
                        If TypeOf ctrl Is RadioButton Then
                            Dim rbChk As RadioButton
                            rbChk = ctrl

                            If rbChk.Text = dr2("clasificacion") Then
                                rbChk.Checked = True

                            End If
                        End If
                    Next
                    If Not cnx.isOpen Then
                        cnx.abrirConexion()
                    End If

                    ' Selections are read again because the variables from the top of the method
                    ' still refer to the buttons that were checked before the row was loaded.
                    ' clase uses the null-conditional form, so an empty group gives "No aplica",
                    ' while the other three still need a checked button.
                    CheckedRadioButtonTipoBulto = GroupBoxBultosDatosRecogida.Controls.OfType(Of RadioButton).FirstOrDefault(Function(r) r.Checked)
                    CheckedRadioButtonApilable = GroupBox4.Controls.OfType(Of RadioButton).FirstOrDefault(Function(r) r.Checked)
                    CheckedRadioButtonFragil = GroupBox5.Controls.OfType(Of RadioButton).FirstOrDefault(Function(r) r.Checked)
                    clase = If(GroupBoxClasificacionEnvioAsuntoDatosGenerales.Controls.OfType(Of RadioButton).FirstOrDefault(Function(r) r.Checked)?.Text, "No aplica")
                    Dim consultabultoINDEPENDIENTE = "INSERT INTO prts_bultos (id_porte_cabecera, revision_porte, id_ruta, origen, destino, largo, alto, ancho, peso, dimensiones, volumen, tipo_bulto, apilable, fragil, documentacion, medios_carga, medios_descarga, aereo_maritimo, paletizado, tipo_contenedor, orden_bulto, clasificacion, MRW_0830pb, MRW_1000pb, MRW_1200pb, MRW_1400pb, MRW_1900pb, MRW_0830s40_60, MRW_1000s40_60, MRW_1200s40_60, MRW_1400s40_60, MRW_1900s40_60, MRW_0830s60_80, MRW_1000s60_80, MRW_1200s60_80, MRW_1400s60_80, MRW_1900s60_80, MRW_0830sa_m, MRW_1000sa_m, MRW_1200sa_m, MRW_1400sa_m, MRW_1900sa_m, MRW_0830sotros, MRW_1000sotros, MRW_1200sotros, MRW_1400sotros, MRW_1900sotros, SEUR_0830pb, SEUR_1000pb, SEUR_1330pb, SEUR_1900pb, SEUR_0830sfijo, SEUR_1000sfijo, SEUR_1330sfijo, SEUR_1900sfijo, SEUR_0830scomb, SEUR_1000scomb, SEUR_1330scomb, SEUR_1900scomb, SEUR_0830sa_m, SEUR_1000sa_m, SEUR_1330sa_m, SEUR_1900sa_m, SEUR_0830sotros, SEUR_1000sotros, SEUR_1330sotros, SEUR_1900sotros, SEUR_0830ssabado, SEUR_1000ssabado, SEUR_1330ssabado, SEUR_1900ssabado, SEUR_0830s3000, SEUR_1000s3000, SEUR_1330s3000, SEUR_1900s3000, SEUR_0830snpal, SEUR_1000snpal, SEUR_1330snpal, SEUR_1900snpal, Camionpb, Camions1, Camions2, Camionsa_m, PersonaDestino)
        VALUES(@p0, @p1, @p2, @p3, @p4, @p5, @p6, @p7, @p8, @p9, @p10, @p11, @p12, @p13, @p14, @p15, @p16, @p17, @p18, @p19, @p20, @p21, @p22, @p23, @p24, @p25, @p26, @p27, @p28, @p29, @p30, @p31, @p32, @p33, @p34, @p35, @p36, @p37, @p38, @p39, @p40, @p41, @p42, @p43, @p44, @p45, @p46, @p47, @p48, @p49, @p50, @p51, @p52, @p53, @p54, @p55, @p56, @p57, @p58, @p59, @p60, @p61, @p62, @p63, @p64, @p65, @p66, @p67, @p68, @p69, @p70, @p71, @p72, @p73, @p74, @p75, @p76, @p77, @p78, @p79, @p80, @p81, @p82, @p83)"

                    ' Same argument list as the first insert. TextBox3 was refreshed by the count
                    ' query, so this bulto gets the next orden_bulto, for example 5 when four rows
                    ' already exist.
                    cnx.manipuladorDatos(consultabultoINDEPENDIENTE, Val(TextBox45.Text), Val(TextBox46.Text), Val(TextBox86.Text), ComboBox1.SelectedValue, ComboBox2.SelectedValue, Val(TextBox4.Text), Val(TextBox5.Text), Val(TextBox6.Text), Val(TextBox8.Text), IIf(TextBox1.Text = "", 0, TextBox1.Text.Replace(".", "").Replace(",", ".")), IIf(TextBox10.Text = "", 0, TextBox10.Text.Replace(",", ".")), CheckedRadioButtonTipoBulto.Text, CheckedRadioButtonApilable.Text, CheckedRadioButtonFragil.Text, CheckBoxDocumentacionTextoDocumentacion, IIf(TextBox9.Text = "", "Sin especificar", TextBox9.Text), IIf(TextBox25.Text = "", "Sin especificar", TextBox25.Text), aereo_maritimo, CheckBoxEstadoPaquetesTextoEstadoPaquetes, tipo_contenedor, Val(IIf(TextBox3.Text = "", 0, TextBox3.Text) + 1), clase, IIf(TextBox11.Text = "", 0, TextBox11.Text.Replace(",", ".")), IIf(TextBox12.Text = "", 0, TextBox12.Text.Replace(",", ".")), IIf(TextBox13.Text = "", 0, TextBox13.Text.Replace(",", ".")), IIf(TextBox14.Text = "", 0, TextBox14.Text.Replace(",", ".")), IIf(TextBox15.Text = "", 0, TextBox15.Text.Replace(",", ".")), IIf(TextBox20.Text = "", 0, TextBox20.Text.Replace(",", ".")), IIf(TextBox19.Text = "", 0, TextBox19.Text.Replace(",", ".")), IIf(TextBox18.Text = "", 0, TextBox18.Text.Replace(",", ".")), IIf(TextBox17.Text = "", 0, TextBox17.Text.Replace(",", ".")), IIf(TextBox16.Text = "", 0, TextBox16.Text.Replace(",", ".")), IIf(TextBox26.Text = "", 0, TextBox26.Text.Replace(",", ".")), IIf(TextBox24.Text = "", 0, TextBox24.Text.Replace(",", ".")), IIf(TextBox23.Text = "", 0, TextBox23.Text.Replace(",", ".")), IIf(TextBox22.Text = "", 0, TextBox22.Text.Replace(",", ".")), IIf(TextBox21.Text = "", 0, TextBox21.Text.Replace(",", ".")), IIf(TextBox31.Text = "", 0, TextBox31.Text.Replace(",", ".")), IIf(TextBox30.Text = "", 0, TextBox30.Text.Replace(",", ".")), IIf(TextBox29.Text = "", 0, TextBox29.Text.Replace(",", ".")), IIf(TextBox28.Text = "", 0, TextBox28.Text.Replace(",", ".")), IIf(TextBox27.Text = "", 0, TextBox27.Text.Replace(",", ".")), IIf(TextBox36.Text = "", 0, TextBox36.Text.Replace(",", ".")), IIf(TextBox35.Text = "", 0, TextBox35.Text.Replace(",", ".")), IIf(TextBox34.Text = "", 0, TextBox34.Text.Replace(",", ".")), IIf(TextBox33.Text = "", 0, TextBox33.Text.Replace(",", ".")), IIf(TextBox32.Text = "", 0, TextBox32.Text.Replace(",", ".")), IIf(TextBox73.Text = "", 0, TextBox73.Text.Replace(",", ".")), IIf(TextBox72.Text = "", 0, TextBox72.Text.Replace(",", ".")), IIf(TextBox71.Text = "", 0, TextBox71.Text.Replace(",", ".")), IIf(TextBox69.Text = "", 0, TextBox69.Text.Replace(",", ".")), IIf(TextBox68.Text = "", 0, TextBox68.Text.Replace(",", ".")), IIf(TextBox67.Text = "", 0, TextBox67.Text.Replace(",", ".")), IIf(TextBox66.Text = "", 0, TextBox66.Text.Replace(",", ".")), IIf(TextBox64.Text = "", 0, TextBox64.Text.Replace(",", ".")), IIf(TextBox85.Text = "", 0, TextBox85.Text.Replace(",", ".")), IIf(TextBox84.Text = "", 0, TextBox84.Text.Replace(",", ".")), IIf(TextBox83.Text = "", 0, TextBox83.Text.Replace(",", ".")), IIf(TextBox82.Text = "", 0, TextBox82.Text.Replace(",", ".")), IIf(TextBox60.Text = "", 0, TextBox60.Text.Replace(",", ".")), IIf(TextBox55.Text = "", 0, TextBox55.Text.Replace(",", ".")), IIf(TextBox50.Text = "", 0, TextBox50.Text.Replace(",", ".")), IIf(TextBox43.Text = "", 0, TextBox43.Text.Replace(",", ".")), IIf(TextBox75.Text = "", 0, TextBox75.Text.Replace(",", ".")), IIf(TextBox74.Text = "", 0, TextBox74.Text.Replace(",", ".")), IIf(TextBox70.Text = "", 0, TextBox70.Text.Replace(",", ".")), IIf(TextBox65.Text = "", 0, TextBox65.Text.Replace(",", ".")), IIf(TextBox63.Text = "", 0, TextBox63.Text.Replace(",", ".")), IIf(TextBox62.Text = "", 0, TextBox62.Text.Replace(",", ".")), IIf(TextBox61.Text = "", 0, TextBox61.Text.Replace(",", ".")), IIf(TextBox59.Text = "", 0, TextBox59.Text.Replace(",", ".")), IIf(TextBox58.Text = "", 0, TextBox58.Text.Replace(",", ".")), IIf(TextBox57.Text = "", 0, TextBox57.Text.Replace(",", ".")), IIf(TextBox56.Text = "", 0, TextBox56.Text.Replace(",", ".")), IIf(TextBox54.Text = "", 0, TextBox54.Text.Replace(",", ".")), IIf(TextBox53.Text = "", 0, TextBox53.Text.Replace(",", ".")), IIf(TextBox52.Text = "", 0, TextBox52.Text.Replace(",", ".")), IIf(TextBox51.Text = "", 0, TextBox51.Text.Replace(",", ".")), IIf(TextBox49.Text = "", 0, TextBox49.Text.Replace(",", ".")), IIf(TextBox79.Text = "", 0, TextBox79.Text.Replace(",", ".")), IIf(TextBox78.Text = "", 0, TextBox78.Text.Replace(",", ".")), IIf(TextBox77.Text = "", 0, TextBox77.Text.Replace(",", ".")), IIf(TextBox76.Text = "", 0, TextBox76.Text.Replace(",", ".")), ComboBox3.Text)
                    'FIN COSTE
                    coste_bultos(GroupBox3)

                    ' The cost calls are repeated so the independent bulto goes through the same
                    ' four groups as the first one.
                    coste_bultos(GroupBox14)
                    coste_bultos(GroupBox6)
                    coste_bultos(GroupBox15)

                    If Not cnx.isOpen Then cnx.abrirConexion()
                    ' The recount and the new maximum id make TextBox3 and nuevobulto describe the
                    ' independent bulto just inserted. This is what the update below and any later
                    ' "NO" rows rely on.
                    Dim consultafilasSI = "SELECT orden_bulto, COUNT(orden_bulto)
FROM prts_bultos WHERE id_porte_cabecera=" & Val(TextBox45.Text)
                    lect = cnx.consulta(consultafilasSI)

                    While lect.Read()
                        TextBox3.Text = lect.Item("COUNT(orden_bulto)")
                    End While
                    lect.Close()

                    Dim consultanuevobultoSI = "SELECT MAX(id_bulto)
FROM prts_bultos WHERE id_porte_cabecera=" & Val(TextBox45.Text)
                    lect = cnx.consulta(consultanuevobultoSI)

                    While lect.Read()
                        nuevobulto = lect.Item("MAX(id_bulto)")
                    End While
                    lect.Close()



                    'CONFIGURAR CÓDIGO DE COSTE DE BULTO SIN RECOGIDA EN FUNCIÓN DE SI EL GERENTE ES DO O NO
                    repartocostebulto()
                    'FIN COSTE

                    extraer_bultos()

                    If Not cnx.isOpen Then
                        cnx.abrirConexion()
                    End If

                    'DIA DE ENVIO
                    Dim DateTimePicker1Dia = DateTimePicker1.Value

                    ' Links this pending row to its own new bulto, with the same date-format
                    ' requirement as the "NO" branch.
                    Dim recogidaconsulta = "UPDATE prts_bulto_espera SET id_bulto= " + nuevobulto.ToString() + ", fecha_envio= STR_TO_DATE('" + DateTimePicker1Dia.ToShortDateString() + "', '%d/%m/%Y') WHERE id_bulto_espera = " & idespera & ""
                    cnx.manipuladorDatos(recogidaconsulta)

                End If

            Next

            ' Once every pending row is handled, closes the last reader and the shared connection.
            lect.Close()
            cnx.cerrarConexion()
        Catch ex As MySqlException
            ' MySQL errors show the server error number with the message. Other errors show only
            ' the message, including the one raised when a required radio group has nothing
            ' checked.
            MsgBox("Error numero " & ex.Number & ": " & ex.Message)
            cnx.cerrarConexion()
        Catch exce As Exception
            ' Both error paths close the connection, as the success path does.
            MsgBox("Error: " & exce.Message)
            cnx.cerrarConexion()
        End Try
    End Sub

End Class
