Imports MySql.Data.MySqlClient
Imports Renci.SshNet
Imports System.IO

Partial Public Class Bultos
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills ComboBox9 with every row of agencias_de_transporte, showing the agency name while
    ''' SelectedValue returns id_agencia. The connection is closed on success and in both error
    ''' branches.
    ''' </summary>
    Private Sub cargaAgenciastr04()
        Try
            If cnx.isOpen = False Then
                cnx.abrirConexion()
            End If
            Dim dt As New DataTable()
            Dim str As String = ("SELECT id_agencia, agencia FROM agencias_de_transporte")
            Dim adaptador As MySqlDataAdapter = New MySqlDataAdapter(str, cnx.conexion)
            adaptador.Fill(dt)

            ' Binding a new DataTable replaces the combo's previous list instead of adding to it.
            ComboBox9.DataSource = dt
            ComboBox9.DisplayMember = "agencia"
            ComboBox9.ValueMember = "id_agencia"
            cnx.cerrarConexion()
        Catch ex1 As MySql.Data.MySqlClient.MySqlException
            MsgBox("Error numero " & ex1.Number & ": " & ex1.Message)
            cnx.cerrarConexion()
        Catch ex2 As Exception
            MsgBox("Error: " + ex2.Message)
            cnx.cerrarConexion()
        End Try
    End Sub

    ''' <summary>
    ''' Saves the carrier cost grid of GroupBox7. The preset buttons below also trigger it through
    ''' PerformClick after Button1 has run.
    ''' </summary>
    Private Sub Button8_Click(sender As Object, e As EventArgs) Handles Button8.Click

            coste_transportistas()

    End Sub

    ''' <summary>
    ''' Treats GroupBox7 as a grid of columns. Each non-empty combo box heads a column, and the text
    ''' boxes with the same X at Y = 43, 69, 95, 121 and 156 hold base price, availability,
    ''' supplement, air/sea and total. Each column is upserted into prts_coste_transportistas, keyed
    ''' by TextBox45, TextBox46 and the agency id. recuperar_costes_transportistas reads it back
    ''' using the same pixel layout.
    ''' </summary>
    Private Sub coste_transportistas()
        Try
            If cnx.isOpen = False Then
                cnx.abrirConexion()
            End If
            Dim id_agencia As String
            Dim precio_base As String
            Dim disponibilidad As String
            Dim suplemento As String
            Dim aereo_maritimo As String
            Dim total As String
            For Each ctrl As Control In GroupBox7.Controls
                If TypeOf ctrl Is ComboBox Then

                    Dim comBox As ComboBox = ctrl
                    ' Read before the empty-text check. For a combo bound like ComboBox9, this is
                    ' id_agencia, not the displayed name.
                    id_agencia = comBox.SelectedValue

                    ' Combos with no text are skipped, so empty columns are neither inserted nor
                    ' updated.
                    If ctrl.Text <> "" Then
                        Dim X As Integer
                        X = ctrl.Location.X
                        ' Reset for each column, so a column missing one of its boxes stores 0
                        ' instead of the previous column's value.
                        precio_base = 0
                        disponibilidad = 0
                        suplemento = 0
                        aereo_maritimo = 0
                        total = 0

                        For Each ctrl2 As Control In GroupBox7.Controls
                            If TypeOf ctrl2 Is TextBox Then
                                ' Boxes are matched by exact pixel position. Moving a control in
                                ' the designer silently detaches it from its column, both here and
                                ' when loading.
                                If ctrl2.Location.X = X And ctrl2.Location.Y = 43 Then
                                    ' An empty box counts as 0. CDec parses with the current
                                    ' culture, and the value is written back with invariant
                                    ' "0.00", so the SQL always gets a dot. Under a comma culture,
                                    ' "12,5" becomes "12.50". Text that does not parse throws, and
                                    ' the catch below stops the loop, so columns already saved
                                    ' stay saved.
                                    precio_base = CDec(IIf(ctrl2.Text = "", 0, ctrl2.Text)).ToString("0.00", Globalization.CultureInfo.InvariantCulture)
                                End If
                                If ctrl2.Location.X = X And ctrl2.Location.Y = 69 Then
                                    disponibilidad = CDec(IIf(ctrl2.Text = "", 0, ctrl2.Text)).ToString("0.00", Globalization.CultureInfo.InvariantCulture)
                                End If
                                If ctrl2.Location.X = X And ctrl2.Location.Y = 95 Then
                                    suplemento = CDec(IIf(ctrl2.Text = "", 0, ctrl2.Text)).ToString("0.00", Globalization.CultureInfo.InvariantCulture)
                                End If
                                If ctrl2.Location.X = X And ctrl2.Location.Y = 121 Then
                                    aereo_maritimo = CDec(IIf(ctrl2.Text = "", 0, ctrl2.Text)).ToString("0.00", Globalization.CultureInfo.InvariantCulture)
                                End If
                                If ctrl2.Location.X = X And ctrl2.Location.Y = 156 Then
                                    total = CDec(IIf(ctrl2.Text = "", 0, ctrl2.Text)).ToString("0.00", Globalization.CultureInfo.InvariantCulture)
                                End If
                            End If
                        Next

                        ' cte_existe stays 0 when no row matches. Otherwise it takes the stored
                        ' id_agencia from the last row read.
                        Dim coste_existe As String = "SELECT id_propio, revision, id_agencia FROM prts_coste_transportistas WHERE id_propio= '" & MySqlHelper.EscapeString(TextBox45.Text) & "' AND revision= '" & MySqlHelper.EscapeString(TextBox46.Text) & "' AND id_agencia= '" & MySqlHelper.EscapeString(id_agencia) & "'"
                        Dim cte_existe As Integer = 0
                        lect = cnx.consulta(coste_existe)
                        While lect.Read
                            cte_existe = CInt(lect.Item("id_agencia"))
                        End While
                        lect.Close()

                        ' Because the key is id_propio, revision and agency, pressing Button8
                        ' again overwrites a column's row instead of adding a second one.
                        If cte_existe = 0 Then
                            Dim transportistas_insert As String = "INSERT INTO prts_coste_transportistas (id_propio, revision, id_agencia, precio_base, disponibilidad, suplemento, aereo_maritimo, total) VALUES('" & MySqlHelper.EscapeString(TextBox45.Text) & "', '" & MySqlHelper.EscapeString(TextBox46.Text) & "', '" & MySqlHelper.EscapeString(id_agencia) & "', '" & precio_base & "', '" & disponibilidad & "', '" & suplemento & "', '" & aereo_maritimo & "', '" & total & "')"
                            cnx.manipuladorDatos(transportistas_insert)
                        Else
                            Dim transportistas_update As String = "UPDATE prts_coste_transportistas SET precio_base= '" & precio_base & "', disponibilidad= '" & disponibilidad & "', suplemento= '" & suplemento & "', aereo_maritimo= '" & aereo_maritimo & "', total= '" & total & "' WHERE id_propio= '" & MySqlHelper.EscapeString(TextBox45.Text) & "' AND revision= '" & MySqlHelper.EscapeString(TextBox46.Text) & "' AND id_agencia= '" & MySqlHelper.EscapeString(id_agencia) & "'"
                            cnx.manipuladorDatos(transportistas_update)
                        End If

                    End If
                End If
            Next

            cnx.cerrarConexion()
        Catch ex2 As Exception
            ' The VB runtime fills the Err object from the caught exception, so this reports parse
            ' failures as well as database ones.
            MsgBox("Error numero " & Err.Number & ": " & Err.Description)
            cnx.cerrarConexion()
        End Try
    End Sub

    ''' <summary>
    ''' Loads every saved carrier row for the current id_propio and revision and writes row n into
    ''' the column at X = 150 + 100·(n − 1). The first row goes to X 150, the second to 250, and so
    ''' on. This method has no Try block.
    ''' </summary>
    Private Sub recuperar_costes_transportistas()
        If cnx.isOpen = False Then
            cnx.abrirConexion()
        End If
        Dim dt As New DataTable()
        Dim str As String = ("SELECT * FROM prts_coste_transportistas WHERE id_propio= @id_propio AND revision= @revision")
        Dim adaptador As MySqlDataAdapter = New MySqlDataAdapter(str, cnx.conexion)
        adaptador.SelectCommand.Parameters.AddWithValue("@id_propio", TextBox45.Text)
        adaptador.SelectCommand.Parameters.AddWithValue("@revision", TextBox46.Text)
        adaptador.Fill(dt)

        ' X of the current column. It advances by 100 per row, matching the column spacing that
        ' coste_transportistas reads by X.
        Dim repeticion As Integer = 150

        For Each row In dt.Rows
            Dim id_agencia As String, precio_base As String, disponibilidad As String, suplemento As String, aereo_maritimo As String, total As String

            ' Val turns each stored value into a number, so a stored 12.50 appears as 12.5 in its
            ' box. Val always reads a dot as the decimal separator, whatever the culture.
            id_agencia = Val(row("id_agencia"))
            precio_base = Val(row("precio_base"))
            disponibilidad = Val(row("disponibilidad"))
            suplemento = Val(row("suplemento"))
            aereo_maritimo = Val(row("aereo_maritimo"))
            total = Val(row("total"))


            For Each ctrl As Control In GroupBox7.Controls
                If TypeOf ctrl Is ComboBox Then
                    ' The combo heading the column gets the agency name as Text through a second
                    ' query, not as SelectedValue. If several rows match, the last one wins.
                    If ctrl.Location = New Point(repeticion, 16) Then

                        ' id_agencia here is the numeric text produced by Val above.
                        Dim recuperar_agencia As String = ("SELECT agencia FROM agencias_de_transporte WHERE id_agencia= " & id_agencia)
                        lect = cnx.consulta(recuperar_agencia)
                        While lect.Read
                            ctrl.Text = lect.Item("agencia")
                        End While
                        lect.Close()
                    End If
                End If
                If TypeOf ctrl Is TextBox Then
                    If ctrl.Location = New Point(repeticion, 43) Then

                        ctrl.Text = precio_base
                    End If

                    If ctrl.Location = New Point(repeticion, 69) Then

                        ctrl.Text = disponibilidad
                    End If

                    If ctrl.Location = New Point(repeticion, 95) Then

                        ctrl.Text = suplemento
                    End If

                    If ctrl.Location = New Point(repeticion, 121) Then

                        ctrl.Text = aereo_maritimo
                    End If

                    If ctrl.Location = New Point(repeticion, 156) Then

                        ctrl.Text = total
                    End If
                End If
            Next
            ' Rows beyond the last column present on the form find no matching controls and are
            ' silently not shown.
            repeticion = repeticion + 100
        Next

        cnx.cerrarConexion()

    End Sub


    ''' <summary>
    ''' Enables the nine text boxes of one group and disables the agency boxes and ComboBox6 to
    ''' ComboBox9. activar_agencia sets exactly the same controls to the opposite state, so calling
    ''' one undoes the other.
    ''' </summary>
    Public Sub desactivar_agencia()
        TextBox32.Enabled = True
        TextBox33.Enabled = True
        TextBox34.Enabled = True
        TextBox35.Enabled = True
        TextBox36.Enabled = True
        TextBox75.Enabled = True
        TextBox74.Enabled = True
        TextBox70.Enabled = True
        TextBox65.Enabled = True

        TextBox103.Enabled = False
        TextBox102.Enabled = False
        TextBox101.Enabled = False
        TextBox98.Enabled = False
        TextBox97.Enabled = False
        TextBox96.Enabled = False
        TextBox93.Enabled = False
        TextBox92.Enabled = False
        TextBox91.Enabled = False
        TextBox79.Enabled = False
        TextBox78.Enabled = False
        TextBox77.Enabled = False
        ComboBox6.Enabled = False
        ComboBox7.Enabled = False
        ComboBox8.Enabled = False
        ComboBox9.Enabled = False
    End Sub

    Public Sub activar_agencia()
        TextBox32.Enabled = False
        TextBox33.Enabled = False
        TextBox34.Enabled = False
        TextBox35.Enabled = False
        TextBox36.Enabled = False
        TextBox75.Enabled = False
        TextBox74.Enabled = False
        TextBox70.Enabled = False
        TextBox65.Enabled = False

        TextBox103.Enabled = True
        TextBox102.Enabled = True
        TextBox101.Enabled = True
        TextBox98.Enabled = True
        TextBox97.Enabled = True
        TextBox96.Enabled = True
        TextBox93.Enabled = True
        TextBox92.Enabled = True
        TextBox91.Enabled = True
        TextBox79.Enabled = True
        TextBox78.Enabled = True
        TextBox77.Enabled = True
        ComboBox6.Enabled = True
        ComboBox7.Enabled = True
        ComboBox8.Enabled = True
        ComboBox9.Enabled = True
    End Sub

    ''' <summary>
    ''' TextBox105 is TextBox104 times a factor chosen by the exact text of Label46: 0.9, 1.1 or
    ''' 0.5. With "Camión" and 200, it shows 180.00. Any other label leaves TextBox105 unchanged. An
    ''' empty box counts as 0. Double.Parse follows the current culture and throws on non-numeric
    ''' text, which nothing here catches.
    ''' </summary>
    Private Sub calcularpreciokm()
        If Label46.Text = "Camión" Then
            TextBox105.Text = FormatNumber(Double.Parse(IIf(TextBox104.Text = "", 0, TextBox104.Text)) * 0.9, 2)
        ElseIf Label46.Text = "Portacontenedor" Then
            TextBox105.Text = FormatNumber(Double.Parse(IIf(TextBox104.Text = "", 0, TextBox104.Text)) * 1.1, 2)
        ElseIf Label46.Text = "Furgón" Then
            TextBox105.Text = FormatNumber(Double.Parse(IIf(TextBox104.Text = "", 0, TextBox104.Text)) * 0.5, 2)
        End If
    End Sub


    ''' <summary>
    ''' Fills fixed dimensions and weight, then runs MRW_SEUR and ejecutar_sumas before the radio
    ''' button is set and Button1 is clicked, so those two see the new values first.
    ''' </summary>
    Private Sub Button9_Click(sender As Object, e As EventArgs) Handles Button9.Click 'Sobre
        TextBox4.Text = "235"
        TextBox5.Text = "175"
        TextBox6.Text = "10"
        TextBox8.Text = "1"
        MRW_SEUR()
        ejecutar_sumas(sender, e)
        RadioButtonSobreBultos.Checked = True
        Button1.PerformClick()

    End Sub

    ''' <summary>
    ''' Every CheckBox in GroupBox8 is cleared before asking for the weight. The dimensions are
    ''' written even if the weight is then rejected.
    ''' </summary>
    Private Sub Button10_Click(sender As Object, e As EventArgs) Handles Button10.Click 'Palet
        TextBox4.Text = "1200"
        TextBox5.Text = "1000"
        TextBox6.Text = "800"

        For Each ctrl As Control In GroupBox8.Controls
            If TypeOf ctrl Is CheckBox Then
                Dim check As CheckBox = ctrl
                check.Checked = False
            End If
        Next

        Dim myInput2 As Integer
        ' Cancel or non-numeric input gives Val = 0, which is rejected. Convert.ToInt32 rounds
        ' halves to even, so 2.5 becomes 2.
        myInput2 = Convert.ToInt32(Val(InputBox("Introduce el peso del palet", "Peso Palet")))
        If myInput2 = 0 Then
            MsgBox("valor no permitido")
        Else
            TextBox8.Text = myInput2
            ' MRW_SEUR and ejecutar_sumas only run when Label46 reads "Agencia". For other vehicle
            ' types, only Button1 is clicked.
            If Label46.Text = "Agencia" Then
                MRW_SEUR()
                ejecutar_sumas(sender, e)
            End If
            RadioButtonPaletBultos.Checked = True
            Button1.PerformClick()

        End If


    End Sub

    ''' <summary>
    ''' ComboBox6.SelectedValue = 6 selects the item whose value member is 6, if the combo is bound.
    ''' Button1 runs before Button8, so the costs are saved after the load has been added.
    ''' </summary>
    Private Sub Button11_Click(sender As Object, e As EventArgs) Handles Button11.Click 'Paquete a Maritimo
        TextBox4.Text = "5898"
        TextBox5.Text = "2393"
        TextBox6.Text = "2352"
        TextBox8.Text = "1000"
        ComboBox6.SelectedValue = 6
        RadioButtonPaqueteBultos.Checked = True
        RadioButton1.Checked = True
        Button1.PerformClick()
        Button8.PerformClick()

    End Sub

    Private Sub Button12_Click(sender As Object, e As EventArgs) Handles Button12.Click 'Carga Camion
        Dim myInput As Integer
        ' 1 loads a full truck; 0 adds loose pallets; any other number does nothing. Cancelling or
        ' leaving the box empty gives Val = 0, which takes the loose-pallet branch and shows a
        ' second prompt.
        myInput = Convert.ToInt32(Val(InputBox("Elige entre camión completo sin definir bultos (1) o bultos sueltos (0)", "Carga Camión", "")))
        If myInput = 1 Then
            TextBox4.Text = "6000"
            TextBox5.Text = "2600"
            TextBox6.Text = "2450"
            TextBox8.Text = "1000"
            ComboBox6.SelectedValue = 6
            RadioButtonPaletBultos.Checked = True
            RadioButton2.Checked = True
            Button1.PerformClick()
            Button8.PerformClick()
        ElseIf myInput = 0 Then
            Dim myInput2 As Integer
            myInput2 = Convert.ToInt32(Val(InputBox("Introduce los bultos a añadir", "Carga Camión")))
            If myInput2 = 0 Then
                MsgBox("valor no permitido")
            Else
                ' Calls the Palet handler directly, so each iteration shows its own weight prompt
                ' and clicks Button1 once. Three bundles means three prompts.
                For i As Integer = 1 To myInput2
                    Button10_Click(Button10, New EventArgs)
                Next
            End If

            ' Runs even when the count was rejected, saving the costs as they stand.
            Button8.PerformClick()
        End If


    End Sub

    ''' <summary>
    ''' Same flow as Button12, except that the full-load length is 12000.
    ''' </summary>
    Private Sub Button13_Click(sender As Object, e As EventArgs) Handles Button13.Click 'Carga Camion 2
        Dim myInput As Integer
        myInput = Convert.ToInt32(Val(InputBox("Elige entre camión completo sin definir bultos (1) o bultos sueltos (0)", "Carga Camión", "")))
        If myInput = 1 Then
            TextBox4.Text = "12000"
            TextBox5.Text = "2600"
            TextBox6.Text = "2450"
            TextBox8.Text = "1000"
            ComboBox6.SelectedValue = 6
            RadioButtonPaletBultos.Checked = True
            RadioButton2.Checked = True
            Button1.PerformClick()
            Button8.PerformClick()
        ElseIf myInput = 0 Then
            Dim myInput2 As Integer
            myInput2 = Convert.ToInt32(Val(InputBox("Introduce los bultos a añadir", "Carga Camión")))
            If myInput2 = 0 Then
                MsgBox("valor no permitido")
            Else
                For i As Integer = 1 To myInput2
                    Button10_Click(Button10, New EventArgs)
                Next
            End If

            Button8.PerformClick()
        End If


    End Sub

    ''' <summary>
    ''' Same sequence as Button11 with a longer load and RadioButton2 checked instead of
    ''' RadioButton1.
    ''' </summary>
    Private Sub Button14_Click(sender As Object, e As EventArgs) Handles Button14.Click 'Palet a Maritimo
        TextBox4.Text = "12032"
        TextBox5.Text = "2698"
        TextBox6.Text = "2352"
        TextBox8.Text = "1000"
        ComboBox6.SelectedValue = 6
        RadioButtonPaqueteBultos.Checked = True
        RadioButton2.Checked = True
        Button1.PerformClick()
        Button8.PerformClick()

    End Sub

    ''' <summary>
    ''' Adds the container load first, then asks how many pallets to add on top. Each pallet goes
    ''' through the Palet handler and its weight prompt before the costs are saved once at the end.
    ''' </summary>
    Private Sub Button15_Click(sender As Object, e As EventArgs) Handles Button15.Click 'Contenedor + Bultos
        TextBox4.Text = "5898"
        TextBox5.Text = "2393"
        TextBox6.Text = "2352"
        TextBox8.Text = "1000"
        ComboBox6.SelectedValue = 6
        RadioButtonPaletBultos.Checked = True
        RadioButton2.Checked = True
        Button1.PerformClick()


        Dim myInput As Integer
        myInput = Convert.ToInt32(Val(InputBox("Introduce los bultos a añadir", "Contenedor + Bultos")))
        If myInput = 0 Then
            MsgBox("valor no permitido")
        Else
            For i As Integer = 1 To myInput
                Button10_Click(Button10, New EventArgs)
            Next
        End If

        Button8.PerformClick()

    End Sub

    ''' <summary>
    ''' The dialog result is not checked. Every chosen path is appended, so the same file can appear
    ''' twice and would then be uploaded twice.
    ''' </summary>
    Private Sub ButtonAñadir_Click(sender As Object, e As EventArgs) Handles ButtonAñadir.Click
        OpenFileDialog1.ShowDialog()

        For Each FileName In OpenFileDialog1.FileNames
            ListBox1.Items.Add(FileName)
        Next

    End Sub
    ''' <summary>
    ''' Each outer pass removes at most one item, the first one still selected. Up to Count + 1
    ''' passes are available, enough to clear every selected item.
    ''' </summary>
    Private Sub ButtonQuitar_Click(sender As Object, e As EventArgs) Handles ButtonQuitar.Click
        Dim Countitems As Integer

        'CountItems contains the total number of items present in the ListBox.
        Countitems = ListBox1.Items.Count
        For i As Integer = 0 To Countitems Step 1

            If ListBox1.SelectedIndex <> -1 Then

                For Each obj In ListBox1.SelectedItems

                    'ListBox1.SelectedIndex gives the value of index of the first selected item.
                    ListBox1.Items.RemoveAt(ListBox1.SelectedIndex)

                    'The RemoveAt method removes item using the index given to it. On every item removal operation,
                    'the List boxes indices are adjusted automatically and so on the next loop the value of
                    'ListBox1.SelectedIndex is automatically taken as the next higher index.
                    'To clarify, consider an example:
                    'Consider a list of four items in the ListBox. Consider the items are selected at index 0 and 2
                    ' i.e ListBox1.SelectedIndex =0 ,ListBox1.SelectedIndex =2, on execution of the loop ,
                    'for the first time the value of ListBox1.SelectedIndex = 0 and so item at index 0 is removed.
                    'After the operation index list of ListBox is automatically adjusted, as a result of which the next
                    'higher selected index i.e 2 becomes focused. During the execution of the next loop its value is
                    'automatically taken as 1 and so the item at index 1 is removed. In this way, because of its
                    'automatic updating, every time the next higher selected index is correctly taken , much different
                    'from the items passed by in the list by using Listbox1.items.remove(Listbox.selectedindex + 1).
                    Exit For
                Next
            Else
                i = i + 1
            End If
        Next i

    End Sub


    ''' <summary>
    ''' Uploads each listed file. For each one, it inserts a row in uploads, sends the file over
    ''' SFTP named after that row's id, and links the id to TextBox45 in prts_uploads_portes. All
    ''' rows share one transaction, committed only after the last file.
    ''' </summary>
    Private Sub ButtonSubir_Click(sender As Object, e As EventArgs) Handles ButtonSubir.Click
        ' Files already on the server, removed again if a later step fails.
        Dim subidos As New List(Of String)
        Try
            If cnx.isOpen = False Then
                cnx.abrirConexion()
            End If
            cnx.mytrans = cnx.conexion.BeginTransaction
            ' Implicit conversion from text. A non-numeric TextBox45 throws here, after the
            ' transaction has started, and the catch rolls it back.
            Dim id_propio As Long = TextBox45.Text
            For Each item In ListBox1.Items
                Dim filename = item.ToString
                ' fichero is the text after the last backslash, nombre is fichero up to its first
                ' dot, and extension is the text after the last dot of the whole path. For
                ' C:\docs\plano.v2.pdf, these give plano.v2.pdf, plano and pdf. A path with no dot
                ' makes extension the whole path.
                Dim count_barra = filename.Split("\").Count - 1
                Dim count_punto = filename.Split(".").Count - 1
                Dim fichero = filename.Split("\")(count_barra)
                Dim nombre = fichero.Split(".")(0)
                Dim extension = filename.Split(".")(count_punto)
                Dim id_estado As Integer = 1
                Dim empleado As Long = _auth_id
                ' Local time in the text form MySQL accepts for DATETIME columns.
                Dim fecha As String = DateTime.Now.ToString("yyyy-MM-dd HH:mm:ss")
                Dim insert_upload As String = "INSERT INTO uploads (nombre_fichero, extension, id_estado, id_empleado_upload, fh_upload) VALUES ('" & MySqlHelper.EscapeString(nombre) & "', '" & MySqlHelper.EscapeString(extension) & "', " & id_estado & ", " & empleado & ", '" & fecha & "')"
                cnx.manipuladorDatos(insert_upload)
                ' This id becomes the remote file name, so the server file and the uploads row
                ' share the same key.
                Dim id_upload As Long = cnx.ultimo_id("uploads")

                'PARTE DE SUBIR LOS ARCHIVOS
                Using conn_SFTP As New SftpClient(Configuration.ConfigurationManager.AppSettings("ServidorSFTP"), 222, "sftp_user", "SFTP_PASSWORD")
                    ' A new connection is opened and closed for every file.
                    conn_SFTP.Connect()

                    conn_SFTP.ChangeDirectory("/var/www/html/portalSolvirel/uploads/portes/")

                    Using strm As FileStream = New FileStream(filename, FileMode.Open)
                        conn_SFTP.BufferSize = 4 * 1024 ' bypass Payload error large files
                        conn_SFTP.UploadFile(strm, id_upload & "." & extension, CType(Nothing, Action(Of ULong)))
                        ' Recorded right after the transfer, so the catch below can delete the
                        ' file if a later step fails.
                        subidos.Add(id_upload & "." & extension)
                    End Using
                    conn_SFTP.Disconnect()
                End Using
                Dim insert_proyectos_uploads As String = "INSERT INTO prts_uploads_portes (id_upload, id_propio) VALUES (" & id_upload & ", " & id_propio & ")"
                cnx.manipuladorDatos(insert_proyectos_uploads)

                ' Shown once per file, inside the loop.
                MsgBox("Los archivos seleccionados han sido subidos")

            Next
            ' A failure on any file rolls back the rows of every earlier file in the list as well.
            cnx.mytrans.Commit()
            cnx.cerrarConexion()
        Catch ex As Exception
            MsgBox("Error: " & ex.Message)
            ' Rolls back only when a transaction was started, since the exception may come before
            ' BeginTransaction.
            If cnx.isOpen() AndAlso cnx.mytrans IsNot Nothing Then cnx.mytrans.Rollback()
            cnx.cerrarConexion()
            ' The rows of the files already sent are rolled back, so the files go too.
            If subidos.Count > 0 Then
                Try
                    ' Cleanup uses its own connection. A failure here is only reported and does
                    ' not stop the handler.
                    Using conn_SFTP As New SftpClient(Configuration.ConfigurationManager.AppSettings("ServidorSFTP"), 222, "sftp_user", "SFTP_PASSWORD")
                        conn_SFTP.Connect()
                        For Each subido In subidos
                            conn_SFTP.DeleteFile("/var/www/html/portalSolvirel/uploads/portes/" & subido)
                        Next
                    End Using
                Catch ex2 As Exception
                    MsgBox("Error: " & ex2.Message)
                End Try
            End If
        End Try
    End Sub
    ''' <summary>
    ''' Copies TextBox9 into TextBox25 on every change, including changes made by code.
    ''' </summary>
    Private Sub TextBox9_TextChanged(sender As Object, e As EventArgs) Handles TextBox9.TextChanged
        TextBox25.Text = TextBox9.Text
    End Sub
End Class
