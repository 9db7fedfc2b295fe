' Stores and shows transport agency costs per package on the Bultos form, and keeps the package
' list in DataGridView1. Each agency GroupBox holds a layout of text boxes. A cell's service is
' the GroupBox2 label with the same X, and its concept is the label in the same box whose Y is 3
' px lower. Costs live in prts_coste_bulto_ag, keyed by shipment (TextBox45), revision
' (TextBox46), agency id, service, concept and id_bulto. Clicking a package row loads that
' package's costs into the four agency boxes, and leaving the grid loads shipment totals instead.
' The methods share the cnx connection, which each opens on demand and closes at its end, along
' with the reader lect, the tables tabla3 and tabla10, and the idbulto field that the click
' handler sets.
Imports System.Drawing
Imports System.Threading.Thread
Imports MySql.Data.MySqlClient
Imports MySql.Data

Partial Public Class Bultos
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Writes one prts_coste_bulto_ag row per TextBox in the given agency box. Titles are reset for
    ''' each cell, so a cell with no matching label is saved with an empty service or concept. When
    ''' several labels match, the last one in the collection wins.
    ''' </summary>
    Public Function coste_bultos(ByVal sender As GroupBox)

        For Each Objeto As Control In sender.Controls
            Dim titulosuperior As String = ""
            Dim tituloizquierdo As String = ""

            Dim posicionx As Integer = 0
            Dim posiciony As Integer = 0
            If TypeOf Objeto Is TextBox Then
                posicionx = Objeto.Location.X
                posiciony = Objeto.Location.Y
                For Each ControlLbl As Control In GroupBox2.Controls
                    If TypeOf ControlLbl Is Label Then
                        If ControlLbl.Location.X = posicionx Then
                            titulosuperior = ControlLbl.Text

                        End If
                    End If
                Next

                For Each ControlLbl As Control In sender.Controls
                    If TypeOf ControlLbl Is Label Then
                        ' A label at Y=40 pairs with a text box at Y=37, so moving either control
                        ' breaks the pairing unless the 3 px offset is kept.
                        If ControlLbl.Location.Y - 3 = posiciony Then
                            tituloizquierdo = ControlLbl.Text
                        End If
                    End If
                Next
                'y aqui cogemos el valor para meterlo en la base de datos

                If Not cnx.isOpen Then
                    cnx.abrirConexion()
                End If

                Dim nombreagencia As String

                nombreagencia = sender.Text
                ' The box caption is the agency name. If no agency row matches, the caption text
                ' itself is stored as id_agencia.
                Dim consultaideagencia As String = "SELECT id_agencia FROM agencias_de_transporte WHERE agencia= '" & MySqlHelper.EscapeString(nombreagencia) & "'"
                lect = cnx.consulta(consultaideagencia)
                While lect.Read
                    nombreagencia = lect.Item("id_agencia")
                End While
                lect.Close()


                Dim id_propio As Long = TextBox45.Text
                Dim revision As Integer = TextBox46.Text
                ' An empty cell is saved as "0", and a decimal comma becomes a dot, so "12,50" is
                ' stored as "12.50".
                Dim importe As String = IIf(Objeto.Text = "", "0", Objeto.Text.Replace(",", "."))
                Dim idBultoMax As String = "0"
                ' The cost is attached to the highest id_bulto of the shipment, so this must run
                ' right after the new package row is inserted. An earlier package can't be
                ' targeted this way.
                Dim consultamaxbulto As String = "SELECT MAX(id_bulto) FROM prts_bultos WHERE id_porte_cabecera=" & id_propio
                lect = cnx.consulta(consultamaxbulto)
                While lect.Read
                    idBultoMax = lect.Item("MAX(id_bulto)")
                End While
                lect.Close()


                '*cuando queremos meter el coste del bulto
                If Not cnx.isOpen Then
                    cnx.abrirConexion()
                End If
                ' Every cell is inserted, zeros included, and nothing here removes earlier rows,
                ' so a second call for the same package adds a second set of rows.
                Dim consultainserbulto As String = "INSERT INTO prts_coste_bulto_ag (id_propio, revision, id_bulto, id_agencia, servicio, concepto, importe) " &
                                "VALUES ('" & id_propio & "', '" & revision & "', '" & idBultoMax & "', '" & MySqlHelper.EscapeString(nombreagencia) & "', '" & MySqlHelper.EscapeString(titulosuperior) & "', '" & MySqlHelper.EscapeString(tituloizquierdo) & "', '" & MySqlHelper.EscapeString(importe) & "')"
                cnx.manipuladorDatos(consultainserbulto)

            End If

        Next

        ' The connection is closed once after all cells. The lookups inside the loop reuse the
        ' open one.
        cnx.cerrarConexion()

    End Function

    ''' <summary>
    ''' Fills an agency box with the stored costs of one package under the current shipment and
    ''' revision. The agency id is resolved once, before the cell loop.
    ''' </summary>
    Public Function recuperar_coste_bulto(ByVal sender As GroupBox, ByVal idBultoCoste As Long)
        Dim tituloagrupacion As String = ""
        Dim tituloizquierdo As String = ""
        Dim posicionx As Integer = 0
        Dim posiciony As Integer = 0

        If Not cnx.isOpen Then
            cnx.abrirConexion()
        End If


        Dim nombreagencia As String
        nombreagencia = sender.Text
        Dim consultaideagencia As String = "SELECT id_agencia FROM agencias_de_transporte WHERE agencia= '" & MySqlHelper.EscapeString(nombreagencia) & "'"
        lect = cnx.consulta(consultaideagencia)
        While lect.Read
            nombreagencia = lect.Item("id_agencia")
        End While
        lect.Close()


        ' The titles are declared outside the loop, so a cell with no matching label reuses the
        ' title found for the previous cell.
        For Each Objeto As Control In sender.Controls
            posicionx = Objeto.Location.X
            posiciony = Objeto.Location.Y

            If TypeOf Objeto Is TextBox Then
                ' Reset first so a cell with no stored row for this package shows 0.00 instead of
                ' the value of the package looked at before.
                Objeto.Text = "0.00"
                For Each ControlLbl As Control In GroupBox2.Controls
                    If TypeOf ControlLbl Is Label Then
                        If ControlLbl.Location.X = posicionx Then
                            tituloagrupacion = ControlLbl.Text
                        End If
                    End If
                Next

                For Each ControlLbl As Control In sender.Controls
                    If TypeOf ControlLbl Is Label Then
                        If ControlLbl.Location.Y - 3 = posiciony Then
                            tituloizquierdo = ControlLbl.Text
                        End If
                    End If
                Next

                If Not cnx.isOpen Then
                    cnx.abrirConexion()
                End If

                ' If several rows match, the last row's importe is left in the cell, shown as
                ' stored without reformatting.
                Dim preciobultos As String = "SELECT importe FROM prts_coste_bulto_ag WHERE id_propio= " & CLng(TextBox45.Text) & " AND revision= " & CInt(TextBox46.Text) & " AND id_agencia= '" & MySqlHelper.EscapeString(nombreagencia) & "' AND servicio= '" & MySqlHelper.EscapeString(tituloagrupacion) & "' AND concepto= '" & MySqlHelper.EscapeString(tituloizquierdo) & "' AND id_bulto= " & idBultoCoste
                lect = cnx.consulta(preciobultos)
                While lect.Read
                    Objeto.Text = lect.Item("importe")
                End While
                lect.Close()

            End If

        Next

        cnx.cerrarConexion()


    End Function

    ''' <summary>
    ''' Uses the same cell walk as recuperar_coste_bulto but has no id_bulto filter, so each cell
    ''' shows the sum over every package of the shipment.
    ''' </summary>
    Public Function recuperar_coste_porte(ByVal sender As GroupBox)
        Dim tituloagrupacion As String = ""
        Dim tituloizquierdo As String = ""
        Dim posicionx As Integer = 0
        Dim posiciony As Integer = 0

        If Not cnx.isOpen Then
            cnx.abrirConexion()
        End If


        Dim nombreagencia As String
        nombreagencia = sender.Text
        Dim consultaideagencia As String = "SELECT id_agencia FROM agencias_de_transporte WHERE agencia= '" & MySqlHelper.EscapeString(nombreagencia) & "'"
        lect = cnx.consulta(consultaideagencia)
        While lect.Read
            nombreagencia = lect.Item("id_agencia")
        End While
        lect.Close()

        For Each Objeto As Control In sender.Controls
            posicionx = Objeto.Location.X
            posiciony = Objeto.Location.Y

            If TypeOf Objeto Is TextBox Then
                ' The text is only rewritten inside the row loop, so a cell with no stored rows
                ' keeps this "0.00".
                Objeto.Text = "0.00"
                For Each ControlLbl As Control In GroupBox2.Controls
                    If TypeOf ControlLbl Is Label Then
                        If ControlLbl.Location.X = posicionx Then
                            tituloagrupacion = ControlLbl.Text
                        End If
                    End If
                Next

                For Each ControlLbl As Control In sender.Controls
                    If TypeOf ControlLbl Is Label Then
                        If ControlLbl.Location.Y - 3 = posiciony Then
                            tituloizquierdo = ControlLbl.Text
                        End If
                    End If
                Next

                If Not cnx.isOpen Then
                    cnx.abrirConexion()
                End If

                Dim consultatablafuncion As String = "SELECT importe FROM prts_coste_bulto_ag WHERE id_propio= " & CLng(TextBox45.Text) & " AND revision= " & CInt(TextBox46.Text) & " AND id_agencia= '" & MySqlHelper.EscapeString(nombreagencia) & "' AND servicio= '" & MySqlHelper.EscapeString(tituloagrupacion) & "' AND concepto= '" & MySqlHelper.EscapeString(tituloizquierdo) & "'"
                Dim adaptadorconsultatablafuncion As New MySqlDataAdapter(consultatablafuncion, cnx.conexion)
                ' Fill appends to the shared tabla10, which is why it is cleared after each cell.
                ' Otherwise earlier rows would add into the next cell's sum.
                adaptadorconsultatablafuncion.Fill(tabla10)
                Dim res As Decimal
                Dim tot As Decimal
                For Each Fila In tabla10.Rows
                    ' Commas are removed and the dot is turned into a comma, and then the string
                    ' is converted to Decimal under the current culture. For example, "1,234.50"
                    ' becomes "1234,50", which is read as 1234.50 where the comma is the decimal
                    ' separator.
                    res = Fila("importe").replace(",", "").replace(".", ",")
                    tot += res
                    Objeto.Text = FormatNumber(tot, 2)
                Next
                ' A VB local declared inside a loop body keeps its value across iterations, so
                ' both must be zeroed here or the next cell would start from this cell's total.
                res = 0
                tot = 0
                tabla10.Clear()

            End If

        Next

        cnx.cerrarConexion()

    End Function

    ''' <summary>
    ''' Rebuilds DataGridView1 from the packages of shipment TextBox45. Column 0 is an unchecked
    ''' selection box, column 1 is the order, column 18 is id_bulto and column 19 is the recipient.
    ''' Button5_Click and DataGridView1_Click read cells by these indices.
    ''' </summary>
    Private Sub extraer_bultos()

        Try
            If Not cnx.isOpen Then
                cnx.abrirConexion()
            End If

            DataGridView1.Rows.Clear()
            Dim id_porte_cabecera2 As String = TextBox45.Text
            Dim consultabultos As String = "SELECT 
bl.id_bulto,
bl.clasificacion,
de_o.nombre_direccion AS origen,
de_d.nombre_direccion AS destino,
bl.peso,
bl.largo,
bl.alto,
bl.ancho,
bl.tipo_bulto,
bl.apilable,
bl.fragil,
bl.documentacion,
bl.medios_carga,
bl.medios_descarga,
bl.aereo_maritimo,
bl.paletizado,
bl.tipo_contenedor,
bl.orden_bulto,
bl.PersonaDestino
FROM prts_bultos as bl
LEFT JOIN prts_direcciones_envio AS de_o ON de_o.id_direccionDelegacion=bl.Origen
LEFT JOIN prts_direcciones_envio AS de_d ON de_d.id_direccionDelegacion=bl.Destino
WHERE bl.id_porte_cabecera = " & CLng(id_porte_cabecera2)
            lect = cnx.consulta(consultabultos)
            While lect.Read
                Dim orden_bulto As Integer = lect.Item("orden_bulto")
                Dim clasificacion As String = lect.Item("clasificacion")
                ' The LEFT JOINs yield NULL names when an address row is missing, and these are
                ' shown as empty text.
                Dim origen3 As String = IIf(IsDBNull(lect.Item("origen")), "", lect.Item("origen"))
                Dim destino3 As String = IIf(IsDBNull(lect.Item("destino")), "", lect.Item("destino"))
                Dim peso As Integer = lect.Item("peso")
                Dim largo As Integer = lect.Item("largo")
                Dim alto As String = lect.Item("alto")
                Dim ancho As String = lect.Item("ancho")
                Dim bulto2 As String = lect.Item("tipo_bulto")
                Dim aereo_maritimo As String = lect.Item("aereo_maritimo")
                Dim apilable As String = lect.Item("apilable")
                Dim fragil As String = lect.Item("fragil")
                Dim paletizado As String = lect.Item("paletizado")
                Dim tipo_contenedor As String = lect.Item("tipo_contenedor")
                Dim documentacion As String = lect.Item("documentacion")
                Dim medios_carga As String = lect.Item("medios_carga")
                Dim medios_descarga As String = lect.Item("medios_descarga")
                Dim idBulto2 As Integer = lect.Item("id_bulto")
                Dim personadestino As String = lect.Item("PersonaDestino")
                ' The grid order differs from the query order: largo, alto and ancho come before
                ' peso.
                DataGridView1.Rows.Add(False, orden_bulto, clasificacion, origen3, destino3, largo, alto, ancho, peso, bulto2, aereo_maritimo, apilable, fragil, paletizado, tipo_contenedor, documentacion, medios_carga, medios_descarga, idBulto2, personadestino)
                DataGridView1.Visible = True


            End While
            lect.Close()


            cnx.cerrarConexion()
        Catch ex As MySqlException
            ' Both handlers close the connection, so a failure does not leave it open for the next
            ' method's isOpen check.
            MsgBox("Error numero " & ex.Number & ": " & ex.Message)
            cnx.cerrarConexion()
        Catch ex As Exception
            MsgBox("Error: " & ex.Message)
            cnx.cerrarConexion()
        End Try

    End Sub

    Private Sub ComboBox2_Validated(sender As Object, e As EventArgs)
    End Sub

    ''' <summary>
    ''' Deletes the checked packages together with their percentage and agency cost rows, renumbers
    ''' the remaining packages and refreshes the package count in TextBox3.
    ''' </summary>
    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click
        Dim rowIndexList = New ArrayList


        Dim consulta As String

        Try

            For Each myRow In DataGridView1.Rows
                'You have to check If checkbox (Delete) field value Is True.
                If myRow.Cells(0).Value = True Then
                    ' Column 18 holds id_bulto.
                    rowIndexList.Add(CLng(myRow.Cells(18).Value))
                End If
            Next
            ' Adding -1 keeps the IN lists non-empty, so the statements below stay valid SQL when
            ' nothing is checked.
            If rowIndexList.Count = 0 Then
                rowIndexList.Add(-1)
            End If


            If Not cnx.isOpen Then
                cnx.abrirConexion()
            End If

            ' Dependent rows are deleted first and the package rows last.
            consulta = "DELETE FROM prts_porcentajecostebulto WHERE id_bulto IN (" + String.Join(",", rowIndexList.ToArray()) + ")"
            cnx.manipuladorDatos(consulta)

            ' The same goes for their agency cost rows, which would otherwise still count in the
            ' shipment totals.
            Dim cmd_costes As New MySqlCommand("", cnx.conexion)
            Dim marcas As New List(Of String)
            ' This creates one parameter per id, named @id0, @id1 and so on, and joins the
            ' placeholders into the IN list.
            For n As Integer = 0 To rowIndexList.Count - 1
                marcas.Add("@id" & n)
                cmd_costes.Parameters.AddWithValue("@id" & n, rowIndexList(n))
            Next
            cmd_costes.CommandText = "DELETE FROM prts_coste_bulto_ag WHERE id_bulto IN (" + String.Join(",", marcas) + ")"
            cmd_costes.ExecuteNonQuery()

            consulta = "DELETE FROM prts_bultos WHERE id_bulto IN (" + String.Join(",", rowIndexList.ToArray()) + ")"
            cnx.manipuladorDatos(consulta)

            ' Reloading first makes the grid row indices match the packages that remain before
            ' renumbering.
            extraer_bultos()

            ' extraer_bultos closes the connection, so it must be reopened here.
            If Not cnx.isOpen Then
                cnx.abrirConexion()
            End If

            Dim i As Integer = 0
            For Each myRow In DataGridView1.Rows
                ' Every row except the last gets orden_bulto = index + 1. For example, rows 0, 1
                ' and 2 get 1, 2 and 3, whatever gaps the deletion left.
                If (i < DataGridView1.Rows.Count - 1) Then
                    Dim consulta2 As String = "UPDATE prts_bultos SET orden_bulto=" & myRow.index + 1 & " WHERE id_bulto = " & CLng(myRow.Cells(18).Value)
                    cnx.manipuladorDatos(consulta2)
                End If
                i = i + 1
            Next




            Dim consultacount As String
            ' COUNT skips packages whose orden_bulto is NULL.
            consultacount = "SELECT COUNT(orden_bulto) FROM prts_bultos WHERE id_porte_cabecera=" & CLng(TextBox45.Text)
            lect = cnx.consulta(consultacount)


            While lect.Read
                TextBox3.Text = lect.Item("COUNT(orden_bulto)")

            End While
            lect.Close()

            cnx.cerrarConexion()
            ' The second reload shows the new order numbers.
            extraer_bultos()

        Catch ex As MySqlException

            MsgBox("Error numero " & ex.Number & ": " & ex.Message)
            cnx.cerrarConexion()
        Catch ex As Exception
            MsgBox("Error: " & ex.Message)
            cnx.cerrarConexion()
        End Try
    End Sub



    Private Sub RadioButtonPaqueteBultos_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButtonPaqueteBultos.CheckedChanged
        ' GroupBox8 can be edited only while this option is checked.
        If RadioButtonPaqueteBultos.Checked = True Then
            GroupBox8.Enabled = True
        Else
            GroupBox8.Enabled = False
        End If

    End Sub

    ''' <summary>
    ''' Acts only in agency mode, when Label46 reads "Agencia". It copies the clicked package's id
    ''' into the shared idbulto, loads its costs into the four agency boxes and fills the edit
    ''' controls from the row.
    ''' </summary>
    Private Sub DataGridView1_Click(sender As Object, e As EventArgs) Handles DataGridView1.Click
        If Label46.Text = "Agencia" Then

            Dim rowindex As Integer = DataGridView1.CurrentRow.Index

            ' A row without a numeric order in column 1, such as an empty row, is ignored.
            If IsNumeric(DataGridView1.Item(1, rowindex).Value) Then
                Dim orden_bulto As Integer
                Dim clasificacion As String
                Dim origen2 As String
                Dim destino2 As String
                Dim peso As Integer
                Dim largo As Integer
                Dim alto As String
                Dim ancho As String
                Dim bulto2 As String
                Dim aereo_maritimo As String
                Dim apilable As String
                Dim fragil As String
                Dim paletizado As String
                Dim tipo_contenedor As String
                Dim documentacion As String
                Dim medios_carga As String
                Dim medios_descarga As String
                'recuperamos el idbulto y asi podemos hacer posteriormente modificaciones
                idbulto = DataGridView1.Item(18, rowindex).Value

                'traemos los costes posiciones al groupbox
                recuperar_coste_bulto(GroupBox3, idbulto)
                recuperar_coste_bulto(GroupBox14, idbulto)
                recuperar_coste_bulto(GroupBox6, idbulto)
                recuperar_coste_bulto(GroupBox15, idbulto)

                ' The cell indices follow the column layout built by extraer_bultos.
                orden_bulto = DataGridView1.Item(1, rowindex).Value
                clasificacion = DataGridView1.Item(2, rowindex).Value
                origen2 = DataGridView1.Item(3, rowindex).Value
                destino2 = DataGridView1.Item(4, rowindex).Value
                largo = DataGridView1.Item(5, rowindex).Value
                alto = DataGridView1.Item(6, rowindex).Value
                ancho = DataGridView1.Item(7, rowindex).Value
                peso = DataGridView1.Item(8, rowindex).Value
                bulto2 = DataGridView1.Item(9, rowindex).Value
                aereo_maritimo = DataGridView1.Item(10, rowindex).Value
                apilable = DataGridView1.Item(11, rowindex).Value
                fragil = DataGridView1.Item(12, rowindex).Value
                paletizado = DataGridView1.Item(13, rowindex).Value
                tipo_contenedor = DataGridView1.Item(14, rowindex).Value
                documentacion = DataGridView1.Item(15, rowindex).Value
                medios_carga = DataGridView1.Item(16, rowindex).Value
                medios_descarga = DataGridView1.Item(17, rowindex).Value
                Dim personadestino As String = DataGridView1.Item(19, rowindex).Value
                ComboBox1.Text = origen2
                ComboBox2.Text = destino2
                ComboBox3.Text = personadestino
                TextBox4.Text = largo
                TextBox5.Text = alto
                TextBox6.Text = ancho
                TextBox8.Text = peso
                recuperarporcentajes()

            End If
        End If

    End Sub

    ''' <summary>
    ''' Loads package idbulto into tabla3 and fills the text boxes that sit on a fixed layout,
    ''' starting from table column c. Rows(0) requires that package to exist.
    ''' </summary>
    Private Function recuperarcostes(ByVal sender As Object, ByVal c As Integer)
        tabla3.Clear()

        If Not cnx.isOpen Then
            cnx.abrirConexion()
        End If
        Dim consultatablabultos As String = "SELECT * FROM prts_bultos as bl WHERE bl.id_bulto=" & CLng(idbulto)
        Dim adaptadorconsultatablabultos As New MySqlDataAdapter(consultatablabultos, cnx.conexion)
        adaptadorconsultatablabultos.Fill(tabla3)

        Dim ylist = 12
        Dim xlist = 12
        ' The layout has 9 rows (Y 12 to 220, step 26) and 6 columns (X 113 to 488, step 75), read
        ' row by row from left to right. With c=5, the cell at (113,12) gets column 5, the cell at
        ' (188,12) gets column 6, and the cell at (113,38) gets column 11 when all six cells of
        ' the first row exist.
        For ylist = 12 To 220 Step 26
            For xlist = 113 To 488 Step 75
                For Each Ctrl As Control In sender.controls()

                    If TypeOf Ctrl Is TextBox Then
                        If Ctrl.Location = New Point(xlist, ylist) Then
                            Ctrl.Text = tabla3.Rows(0)(c)
                            ' c only advances when a text box sits exactly on the point, so a
                            ' missing cell does not skip a table column.
                            c += 1
                        End If

                    End If
                Next
            Next
        Next

        cnx.cerrarConexion()


    End Function

    ''' <summary>
    ''' Walks the same layout over every package of route TextBox86, treating an empty box as route
    ''' 0, and puts the sum of each column into the matching cell.
    ''' </summary>
    Private Function recuperarcostestotales(ByVal sender As Object, ByVal c As Integer)
        tabla3.Clear()
        Dim idruta As Integer = IIf(TextBox86.Text = "", 0, TextBox86.Text)
        If Not cnx.isOpen Then
            cnx.abrirConexion()
        End If
        Dim consultatablabultos As String = "SELECT * FROM prts_bultos as bl WHERE bl.id_ruta=" & idruta
        Dim adaptadorconsultatablabultos As New MySqlDataAdapter(consultatablabultos, cnx.conexion)
        adaptadorconsultatablabultos.Fill(tabla3)

        Dim ylist = 12
        Dim xlist = 12
        For ylist = 12 To 220 Step 26
            For xlist = 113 To 488 Step 75
                For Each Ctrl As Control In sender.controls()

                    If TypeOf Ctrl Is TextBox Then
                        If Ctrl.Location = New Point(xlist, ylist) Then
                            Dim resultado As Double = 0
                            For Each Fila In tabla3.Rows
                                Dim coste As String = tabla3.Columns(c).ColumnName
                                ' Each value gets the same comma and dot normalization as
                                ' recuperar_coste_porte and is rounded to two decimals before it
                                ' is added. The total is written as an unformatted Double, and a
                                ' route with no packages shows 0.
                                Dim respositivo As String = FormatNumber(CDec(Fila(coste).Replace(",", "").Replace(".", ",")), 2)

                                resultado += respositivo
                            Next
                            Ctrl.Text = resultado
                            c += 1
                        End If

                    End If
                Next
            Next
        Next

        cnx.cerrarConexion()


    End Function

    ''' <summary>
    ''' Clears the text boxes and combo boxes and unchecks the radio buttons and check boxes
    ''' directly inside sender. It does not recurse into nested boxes. Only when sender is GroupBox1
    ''' are nested group boxes other than GroupBox9 removed.
    ''' </summary>
    Private Function reiniciarbulto(ByVal sender As Object)
        For Each Ctrl As Control In sender.controls()

            If TypeOf Ctrl Is TextBox Then
                Ctrl.Text = ""
            End If
            If TypeOf Ctrl Is RadioButton Then
                Dim radcheck As RadioButton
                radcheck = CType(Ctrl, RadioButton)
                radcheck.Checked = False
            End If
            If TypeOf Ctrl Is CheckBox Then
                Dim checkb As CheckBox
                checkb = CType(Ctrl, CheckBox)
                checkb.Checked = False
            End If

            If TypeOf Ctrl Is ComboBox Then
                Ctrl.Text = ""
            End If

            If TypeOf Ctrl Is GroupBox Then
                If sender.Name = "GroupBox1" Then
                    If Ctrl.Name <> "GroupBox9" Then
                        GroupBox1.Controls.Remove(Ctrl)
                    End If

                End If

            End If

        Next


    End Function

    ''' <summary>
    ''' When the grid loses focus, the four agency boxes switch from the clicked package's costs to
    ''' shipment totals, and this happens before the percentage totals and the comparison are
    ''' refreshed.
    ''' </summary>
    Private Sub DataGridView1_LostFocus(sender As Object, e As EventArgs) Handles DataGridView1.LostFocus
        'traemos los costes posiciones al groupbox
        recuperar_coste_porte(GroupBox3)
        recuperar_coste_porte(GroupBox14)
        recuperar_coste_porte(GroupBox6)
        recuperar_coste_porte(GroupBox15)

        recuperarporcentajestotales()
        diferencia_opcion_elegida()


    End Sub


End Class
