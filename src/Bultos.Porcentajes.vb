' Splits a bulto's cost among asuntos. Each child group box inside GroupBox1 is one line of the
' split, with a combo box for the asunto and a text box for its percentage. repartocostebulto
' writes those lines to prts_porcentajecostebulto for nuevobulto. recuperarporcentajes reads them
' back for the bulto in the selected grid row. recuperarporcentajestotales shows each asunto's
' share of the whole route, then picks the cheaper carrier and slot into agencia and servicio.
' Every method shares the form's cnx connection and lect reader, opening the connection when it is
' closed and closing it at the end.
Imports MySql.Data.MySqlClient
Imports System.Text.RegularExpressions
Partial Public Class Bultos
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Saves one percentage row per child of GroupBox1 for the bulto in nuevobulto, taking the
    ''' asunto from the combo's SelectedValue rather than its visible text.
    ''' </summary>
    Private Sub repartocostebulto()

        Try
            ' Both variables are declared outside the loop, so a child with no combo or text box
            ' reuses the values left by the previous child.
            Dim numasunto As String
            Dim porcentaje As Integer
            If cnx.isOpen = False Then
                cnx.abrirConexion()
            End If
            For Each cB As Control In Me.GroupBox1.Controls
                For Each w As Control In cB.Controls
                    ''CAPTURO EL ASUNTO
                    If TypeOf (w) Is ComboBox Then
                        Dim combo As ComboBox = w
                        numasunto = combo.SelectedValue
                    End If
                    ''CAPTURO EL PORCENTAJE
                    If TypeOf (w) Is TextBox Then
                        ' Implicit String to Integer conversion: "12.5" becomes 12 (banker's
                        ' rounding), and non-numeric text throws, which lands in the generic Catch
                        ' below.
                        porcentaje = w.Text
                    End If
                Next
                ' One INSERT runs per child, so rows already inserted earlier in the loop are not
                ' undone here if a later child fails.
                Dim INSERT As String = "INSERT INTO prts_porcentajecostebulto (id_bulto, id_asunto, porcentaje)
        VALUES(" & nuevobulto & ", " & numasunto & ", " & porcentaje & ")"
                cnx.manipuladorDatos(INSERT)
            Next
            cnx.cerrarConexion()
        Catch ex As MySqlException
            ' Both handlers report the error in a message box and close the shared connection, so
            ' the method never leaves it open after a caught error.
            MsgBox("Error numero " & ex.Number & ": " & ex.Message)
            cnx.cerrarConexion()
        Catch ex As Exception
            MsgBox("Error: " & ex.Message)
            cnx.cerrarConexion()
        End Try
    End Sub

    ''' <summary>
    ''' When bulto_espera is not 1, looks up the current state of the porte whose id_propio is in
    ''' TextBox45. A state is current when its fecha_fin is still NULL. If that state is 1, it calls
    ''' activar_añadir.
    ''' </summary>
    Private Sub TextBox4_TextChanged(sender As Object, e As EventArgs) Handles TextBox4.TextChanged

        If bulto_espera = 1 Then
            'no hacer nada
        Else
            If cnx.isOpen = False Then
                cnx.abrirConexion()
            End If
            Dim consultaestado As String = "SELECT
	id_tipo_estado 
FROM
	prts_estados_porte 
WHERE
	id_propio = @id_propio AND fecha_fin IS NULL"
            Dim estado As String
            Dim cmd As New MySqlCommand(consultaestado, cnx.conexion)
            cmd.Parameters.AddWithValue("@id_propio", TextBox45.Text)
            ' lect is the form-wide reader and must be closed before the next command runs on the
            ' same MySQL connection. If several open states match, the last row read wins.
            lect = cmd.ExecuteReader()
            While lect.Read
                estado = lect("id_tipo_estado")
            End While
            lect.Close()
            ' estado is a String, so VB converts it to a number for this comparison with 1.
            If estado = 1 Then
                activar_añadir()
            End If
            cnx.cerrarConexion()

        End If

    End Sub

    ''' <summary>
    ''' Same state check as the TextBox4 handler, fired by edits to TextBox5.
    ''' </summary>
    Private Sub TextBox5_TextChanged(sender As Object, e As EventArgs) Handles TextBox5.TextChanged

        If bulto_espera = 1 Then
            'no hacer nada
        Else
            If cnx.isOpen = False Then
                cnx.abrirConexion()
            End If
            Dim consultaestado As String = "SELECT
	id_tipo_estado 
FROM
	prts_estados_porte 
WHERE
	id_propio = @id_propio AND fecha_fin IS NULL"
            Dim estado As String
            Dim cmd As New MySqlCommand(consultaestado, cnx.conexion)
            cmd.Parameters.AddWithValue("@id_propio", TextBox45.Text)
            lect = cmd.ExecuteReader()
            While lect.Read
                estado = lect("id_tipo_estado")
            End While
            lect.Close()
            If estado = 1 Then
                activar_añadir()
            End If
            cnx.cerrarConexion()

        End If

    End Sub

    ''' <summary>
    ''' Same state check as the TextBox4 handler, fired by edits to TextBox6.
    ''' </summary>
    Private Sub TextBox6_TextChanged(sender As Object, e As EventArgs) Handles TextBox6.TextChanged

        If bulto_espera = 1 Then
            'no hacer nada
        Else
            If cnx.isOpen = False Then
                cnx.abrirConexion()
            End If
            Dim consultaestado As String = "SELECT
	id_tipo_estado 
FROM
	prts_estados_porte 
WHERE
	id_propio = @id_propio AND fecha_fin IS NULL"
            Dim estado As String
            Dim cmd As New MySqlCommand(consultaestado, cnx.conexion)
            cmd.Parameters.AddWithValue("@id_propio", TextBox45.Text)
            lect = cmd.ExecuteReader()
            While lect.Read
                estado = lect("id_tipo_estado")
            End While
            lect.Close()
            If estado = 1 Then
                activar_añadir()
            End If
            cnx.cerrarConexion()
        End If

    End Sub

    ''' <summary>
    ''' Same state check as the TextBox4 handler, fired by edits to TextBox8. None of these handlers
    ''' catch exceptions, so query errors go back to the event caller.
    ''' </summary>
    Private Sub TextBox8_TextChanged(sender As Object, e As EventArgs) Handles TextBox8.TextChanged
        If bulto_espera = 1 Then
            'no hacer nada
        Else
            If cnx.isOpen = False Then
                cnx.abrirConexion()
            End If
            Dim consultaestado As String = "SELECT
	id_tipo_estado 
FROM
	prts_estados_porte 
WHERE
	id_propio = @id_propio AND fecha_fin IS NULL"
            Dim estado As String
            Dim cmd As New MySqlCommand(consultaestado, cnx.conexion)
            cmd.Parameters.AddWithValue("@id_propio", TextBox45.Text)
            lect = cmd.ExecuteReader()
            While lect.Read
                estado = lect("id_tipo_estado")
            End While
            lect.Close()
            If estado = 1 Then
                activar_añadir()
            End If
            cnx.cerrarConexion()
        End If
    End Sub


    ''' <summary>
    ''' Fills the split boxes with the saved percentages of the bulto in the grid's current row. It
    ''' first calls EliminarFiltro for every button in each child group box except GroupBox9, then
    ''' loads the rows into tabla4. It adds boxes with crearGroupBox and copies row i into the i-th
    ''' child of GroupBox1.
    ''' </summary>
    Private Function recuperarporcentajes()
        Try
            tabla4.Clear()
            For Each contenedor As Control In GroupBox1.Controls
                If ( _
                 TypeOf (contenedor) Is GroupBox) Then
                    If contenedor.Name <> "GroupBox9" Then
                        For Each boton As Control In contenedor.Controls
                            If TypeOf (boton) Is Button Then

                                Call EliminarFiltro(boton, Nothing)
                            End If
                        Next
                    End If
                End If
            Next
            ' Column 18 of the current grid row holds the bulto id; with no current row,
            ' CurrentRow is Nothing and the generic Catch reports it.
            Dim fila As Integer = Me.DataGridView1.CurrentRow.Index
            Dim id_bulto As Integer = Me.DataGridView1.Item(18, fila).Value
            If cnx.isOpen = False Then
                cnx.abrirConexion()
            End If
            Dim SELECT4 As String = "SELECT * FROM prts_porcentajecostebulto as pcb WHERE pcb.id_bulto=" & id_bulto
            Dim da5 As MySqlDataAdapter
            da5 = New MySqlDataAdapter(SELECT4, cnx.conexion)
            da5.Fill(tabla4)
            ' Adds one box per row beyond the first, e.g. three saved rows give two crearGroupBox
            ' calls.
            For i = 1 To tabla4.Rows.Count - 1
                Call crearGroupBox()
            Next
            ' Columns are taken by position from SELECT *, index 2 as the asunto id and index 3 as
            ' the percentage.
            Dim nombre_idasunto As String = tabla4.Columns(2).ColumnName
            Dim nombre_porcentaje As String = tabla4.Columns(3).ColumnName
            Dim asunto As String
            Dim num_porc As Integer = 0
            ' num_porc advances for every child of GroupBox1, group box or not, so row i lands on
            ' the i-th child in control order.
            For Each contenedor As Control In GroupBox1.Controls
                Dim SELECT9 As String = "SELECT asunto FROM asuntos as a WHERE a.id_asunto=" & Val(tabla4.Rows(num_porc).Item(nombre_idasunto))
                ' The asunto name is looked up per child; if no row matches, asunto keeps the
                ' previous child's name.
                lect = cnx.consulta(SELECT9)
                While lect.Read
                    asunto = lect("asunto")
                End While
                lect.Close()

                If ( _
                 TypeOf (contenedor) Is GroupBox) Then
                    For Each ctl As Control In contenedor.Controls
                        If TypeOf (ctl) Is ComboBox Then
                            ctl.Text = asunto
                        End If
                        If TypeOf (ctl) Is TextBox Then
                            ctl.Text = Val(tabla4.Rows(num_porc).Item(nombre_porcentaje))
                        End If
                    Next
                End If
                num_porc = num_porc + 1
            Next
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
    ''' Shows each asunto's share of all percentages saved for the route in TextBox86, then chooses
    ''' between MRW and SEUR by the cheapest non-zero cost.
    ''' </summary>
    Private Function recuperarporcentajestotales()
        Try
            tabla5.Clear()
            For Each contenedor As Control In GroupBox1.Controls
                If (TypeOf (contenedor) Is GroupBox) Then
                    Dim contenedor2 As GroupBox = contenedor
                    If contenedor2.Name <> "GroupBox9" Then
                        For Each boton As Control In contenedor2.Controls
                            If TypeOf (boton) Is Button Then

                                Call EliminarFiltro(boton, Nothing)
                            End If
                        Next
                    End If
                End If
            Next
            Dim fila As Integer = Me.DataGridView1.CurrentRow.Index
            Dim id_bulto As Integer = Me.DataGridView1.Item(18, fila).Value
            If cnx.isOpen = False Then
                cnx.abrirConexion()
            End If
            ' Sums percentages per asunto over every bulto of the route; the WHERE on bl.id_ruta
            ' keeps only rows that joined to a bulto.
            Dim SELECT7 As String = "SELECT
	id_asunto,
	SUM( porcentaje ) 
FROM
	prts_porcentajecostebulto AS pcb
	LEFT JOIN prts_bultos AS bl ON bl.id_bulto = pcb.id_bulto 
WHERE
	bl.id_ruta =@id_ruta GROUP BY id_asunto"
            Dim da6 As MySqlDataAdapter
            da6 = New MySqlDataAdapter(SELECT7, cnx.conexion)
            da6.SelectCommand.Parameters.AddWithValue("@id_ruta", Me.TextBox86.Text)
            da6.Fill(tabla5)
            For i = 1 To tabla5.Rows.Count - 1
                Call crearGroupBox()
            Next
            ' With this query, the grouped asunto id is column 0 and the summed percentage is
            ' column 1.
            Dim nombre_idasunto As String = tabla5.Columns(0).ColumnName
            Dim porcen As String = tabla5.Columns(1).ColumnName
            Dim porcentaje As Integer = 0
            ' The grand total of all sums is the denominator for each share. Assigning to an
            ' Integer rounds it.
            For Each row In tabla5.Rows
                porcentaje = porcentaje + CDec(row(porcen))
            Next
            Dim asunto As String
            Dim nume_porcretot As Integer = 0
            For Each contenedor As Control In GroupBox1.Controls
                Dim SELECT8 As String = "SELECT asunto FROM asuntos as a WHERE a.id_asunto=" & Val(tabla5.Rows(nume_porcretot).Item(nombre_idasunto))
                lect = cnx.consulta(SELECT8)
                While lect.Read
                    asunto = lect("asunto")
                End While
                lect.Close()
                If (TypeOf (contenedor) Is GroupBox) Then
                    For Each ctl As Control In contenedor.Controls
                        If (TypeOf (ctl) Is ComboBox) Then
                            ctl.Text = asunto
                        End If
                        If (TypeOf (ctl) Is TextBox) Then
                            ' Detaching sumarporcent first means writing the share does not run
                            ' that handler; it is not reattached here.
                            RemoveHandler ctl.TextChanged, AddressOf sumarporcent
                            ' Share is the asunto sum over the total times 100, e.g. sums 150 and
                            ' 50 give a total of 200, shown as 75.00 and 25.00.
                            ctl.Text = FormatNumber(Val(tabla5.Rows(nume_porcretot).Item(porcen) / porcentaje) * 100, 2)
                        End If
                        If TypeOf (ctl) Is Button Then
                            ctl.Enabled = True
                        End If
                    Next
                End If
                nume_porcretot = nume_porcretot + 1
            Next
            Dim arraycostes As New ArrayList
            Dim arraycostes2 As New ArrayList
            ' 1000000 is a starting value any real cost undercuts. Zero costs are skipped as empty
            ' slots, and an empty text box makes FormatNumber throw into the generic Catch.
            Dim coste_minimo As Decimal = 1000000
            Dim coste_minimo2 As Decimal = 1000000
            arraycostes.Add(FormatNumber(TextBox41.Text, 2))
            arraycostes.Add(FormatNumber(TextBox40.Text, 2))
            arraycostes.Add(FormatNumber(TextBox39.Text, 2))
            arraycostes.Add(FormatNumber(TextBox38.Text, 2))
            arraycostes.Add(FormatNumber(TextBox37.Text, 2))
            For j = 0 To arraycostes.Count - 1
                ' FormatNumber returns a string, which VB converts back to a number to compare
                ' with the Decimal.
                If (FormatNumber(arraycostes(j), 2) < coste_minimo) And (arraycostes(j) <> 0) Then
                    coste_minimo = FormatNumber(arraycostes(j), 2)
                End If
            Next
            arraycostes2.Add(FormatNumber(TextBox48.Text, 2))
            arraycostes2.Add(FormatNumber(TextBox47.Text, 2))
            arraycostes2.Add(FormatNumber(TextBox44.Text, 2))
            arraycostes2.Add(FormatNumber(TextBox42.Text, 2))
            For k = 0 To arraycostes2.Count - 1
                If (FormatNumber(arraycostes2(k), 2) < coste_minimo2) And (arraycostes2(k) <> 0) Then
                    coste_minimo2 = FormatNumber(arraycostes2(k), 2)
                End If
            Next
            arraycostes.Clear()
            arraycostes2.Clear()
            ' Example: MRW costs 12.50, 0, 9.80, 15, 0 give 9.80 and SEUR costs 11, 10.20, 0, 0
            ' give 10.20, so MRW wins and TextBox39 sets 12:00. Ties go to SEUR.
            If coste_minimo < coste_minimo2 Then
                agencia = "MRW"
                For Each texthorasmrw As Control In GroupBox3.Controls
                    If TypeOf texthorasmrw Is TextBox Then
                        ' The slot is found by matching box text against the minimum. If several
                        ' boxes hold that value, the last one in control order sets servicio.
                        If texthorasmrw.Text = coste_minimo Then
                            If texthorasmrw.Name = "TextBox41" Then
                                servicio = "08:30"
                            ElseIf texthorasmrw.Name = "TextBox40" Then
                                servicio = "10:00"
                            ElseIf texthorasmrw.Name = "TextBox39" Then
                                servicio = "12:00"
                            ElseIf texthorasmrw.Name = "TextBox38" Then
                                servicio = "14:00"
                            ElseIf texthorasmrw.Name = "TextBox37" Then
                                servicio = "19:00"
                            End If
                        End If
                    End If
                Next
            Else
                ' If every cost on both sides is zero, both minimums stay at 1000000, SEUR is
                ' chosen, no box matches, and servicio keeps its old value.
                agencia = "SEUR"
                For Each textHoraseur As Control In GroupBox6.Controls
                    If TypeOf textHoraseur Is TextBox Then
                        ' Same matching by text as the MRW branch, using the four SEUR boxes and
                        ' their slot times.
                        If textHoraseur.Text = coste_minimo2 Then
                            If textHoraseur.Name = "TextBox48" Then
                                servicio = "08:30"
                            ElseIf textHoraseur.Name = "TextBox47" Then
                                servicio = "10:00"
                            ElseIf textHoraseur.Name = "TextBox44" Then
                                servicio = "13:30"
                            ElseIf textHoraseur.Name = "TextBox42" Then
                                servicio = "19:00"
                            End If
                        End If
                    End If
                Next
            End If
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
