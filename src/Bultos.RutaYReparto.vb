' Code-behind of the Bultos form that loads route data from MySQL and spreads percentages over the
' group boxes stacked inside GroupBox1. The loading routines open the shared connection cnx only
' when it is closed. They fill the form-level tables tabla, tabla1 and tabla2, then read one value
' for the route id typed in TextBox86 into a combo box, and close cnx on success and on every
' error. ReordenarFiltros lays the child boxes out top to bottom. contarasunt splits 100 evenly
' over their text boxes, and the sumarporcent handler keeps their sum at 99 or less, showing the
' rest in TextBox2.
Imports MySql.Data.MySqlClient 'libreria para mysql
Imports WindowsApp3.Conexion
Imports System.Math

Partial Public Class Bultos
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Stacks each GroupBox directly inside GroupBox1 in collection order and keeps its X. Y starts
    ''' at 20 and grows by incr_posicion, so with a step of 30 three boxes sit at 20, 50 and 80, and
    ''' posicion ends at 110, one step below the last box.
    ''' </summary>
    Private Sub ReordenarFiltros() 'Pasar las cajas hacia arriba
        Try
            Dim v_posicion As Integer = 20 'posicion Y
            For Each c As Control In Me.GroupBox1.Controls
                Dim v_posicionH As Integer = c.Location.X 'posicion X es constante
                If (TypeOf c Is GroupBox) Then
                    c.Location = New Point(v_posicionH, v_posicion)
                    v_posicion += incr_posicion
                    posicion = v_posicion
                End If
            Next
        Catch ex As Exception
            MsgBox("Error: " & ex.Message)
        End Try
    End Sub
    Private Sub cargar_asuntos()
        Try
            'Conectar a la BBDD
            If (cnx.isOpen = False) Then
                cnx.abrirConexion()
            End If
            Dim consulta_asuntos = "SELECT * from asuntos WHERE estado_asunto_libro <> 'Cerrado' AND estado_asunto_libro <> 'Terminado'"
            Dim mostrar_asuntos As MySqlDataAdapter = New MySqlDataAdapter(consulta_asuntos, cnx.conexion)
            ' Loads every subject whose state is neither 'Cerrado' nor 'Terminado' into the
            ' form-level tabla.
            mostrar_asuntos.Fill(tabla)
            ' Val turns the route text into a number, so non-numeric text becomes 0 and matches no
            ' route; the revision is bound as a parameter instead.
            Dim consulta_asunto_actual = "SELECT a.asunto FROM asuntos AS a
LEFT JOIN prts_cabecera_portes as cp ON cp.id_asunto=a.id_asunto
LEFT JOIN prts_ruta AS r ON r.id_porte_cabecera=cp.id_propio
WHERE r.id_ruta= " & Val(TextBox86.Text) & " AND cp.revision_porte = @revision"
            Dim cmd_asunto As New MySqlCommand(consulta_asunto_actual, cnx.conexion)
            cmd_asunto.Parameters.AddWithValue("@revision", TextBox46.Text)
            lect = cmd_asunto.ExecuteReader()
            ' If several rows match, the last one read wins; with no rows, asunto keeps whatever
            ' value it held before.
            While lect.Read
                asunto = lect("asunto")
            End While
            lect.Close()
            ComboBoxAsuntoDatosGenerales.Text = asunto
            'Cerramos la conexion
            cnx.cerrarConexion()
        Catch ex As MySqlException
            MsgBox("Error numero " & ex.Number & ": " & ex.Message)
            ' Each catch closes the connection too, so no path leaves cnx open.
            cnx.cerrarConexion()
        Catch ex As Exception
            MsgBox("Error: " & ex.Message)
            cnx.cerrarConexion()
        End Try
    End Sub
    Private Sub cargar_origen()
        Try
            If (cnx.isOpen = False) Then
                cnx.abrirConexion()
            End If
            ' Rows whose odp starts with 'punto' are listed here and also in cargar_destino's
            ' list, so both combos can offer them.
            Dim consulta_origen = "SELECT prts_er.id_direccionDelegacion, prts_de.nombre_direccion FROM prts_elementos_ruta AS prts_er
        LEFT JOIN prts_direcciones_envio AS prts_de ON prts_de.id_direccionDelegacion = prts_er.id_direccionDelegacion
        WHERE prts_er.id_ruta=" & Val(TextBox86.Text) & " and (prts_er.odp= 'Origen' OR prts_er.odp like 'punto%')"
            Dim mostrar_origen As MySqlDataAdapter = New MySqlDataAdapter(consulta_origen, cnx.conexion)
            mostrar_origen.Fill(tabla1)

            Dim consulta_es_origen = "SELECT prts_de.nombre_direccion FROM prts_elementos_ruta AS prts_er
        LEFT JOIN prts_direcciones_envio AS prts_de ON prts_de.id_direccionDelegacion = prts_er.id_direccionDelegacion
        WHERE prts_er.id_ruta= " & Val(TextBox86.Text) & " and prts_er.odp= 'Origen'"
            ' Only the row marked 'Origen' supplies the selected text; with no such row origen_es
            ' is still Nothing when it is given to ComboBox1.Text.
            lect = cnx.consulta(consulta_es_origen)
            Dim origen_es As String
            While lect.Read
                origen_es = lect("nombre_direccion")
            End While
            lect.Close()
            ComboBox1.Text = origen_es
            'Cerramos la conexion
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
    ''' Same steps as cargar_origen, but for 'Destino' rows, filling tabla2 and ComboBox2.
    ''' </summary>
    Private Sub cargar_destino()
        Try
            If (cnx.isOpen = False) Then
                cnx.abrirConexion()
            End If
            Dim consulta_destino = "SELECT prts_er.id_direccionDelegacion, prts_de.nombre_direccion FROM prts_elementos_ruta AS prts_er
        LEFT JOIN prts_direcciones_envio AS prts_de ON prts_de.id_direccionDelegacion = prts_er.id_direccionDelegacion
        WHERE prts_er.id_ruta=" & Val(TextBox86.Text) & " and (prts_er.odp= 'Destino' OR prts_er.odp like 'punto%')"
            Dim mostrar_destino As MySqlDataAdapter = New MySqlDataAdapter(consulta_destino, cnx.conexion)
            mostrar_destino.Fill(tabla2)

            Dim consulta_es_destino = "SELECT prts_de.nombre_direccion FROM prts_elementos_ruta AS prts_er
        LEFT JOIN prts_direcciones_envio AS prts_de ON prts_de.id_direccionDelegacion = prts_er.id_direccionDelegacion
        WHERE prts_er.id_ruta= " & Val(TextBox86.Text) & " and prts_er.odp= 'Destino'"
            lect = cnx.consulta(consulta_es_destino)
            Dim destino_es As String
            While lect.Read
                destino_es = lect("nombre_direccion")
            End While
            lect.Close()
            ComboBox2.Text = destino_es
            'Cerramos la conexion
            cnx.cerrarConexion()
        Catch ex As MySqlException
            MsgBox("Error numero " & ex.Number & ": " & ex.Message)
            cnx.cerrarConexion()
        Catch ex As Exception
            MsgBox("Error: " & ex.Message)
            cnx.cerrarConexion()
        End Try
    End Sub
    Private Sub sumarporcent(sender As Object, e As EventArgs)

        Try
            Dim t_porcent As Integer = 0
            For Each c As Control In Me.GroupBox1.Controls 'Recorremos los controles de GroupBox
                Dim v_porcent As Integer = 0
                Dim caja_porcent As Control = Nothing
                If (TypeOf c Is GroupBox) Then 'Si es un groupbox lo tratamos
                    ' Every text box except TextBox2 overwrites v_porcent, so only the last one in
                    ' the group counts toward the total.
                    For Each txt As Control In c.Controls 'Recorremos los controles del GroupBox
                        If (TypeOf txt Is TextBox) Then 'Si es un objeto tipo TextBox
                            If (txt.Name <> "TextBox2") Then
                                v_porcent = Val(txt.Text)
                                caja_porcent = txt
                                ' A value over 99 becomes 0, but the 0 is written through the
                                ' late-bound sender, the control that raised the event, which need
                                ' not be txt.
                                If (v_porcent > 99) Then 'Si es mayor que 99 sincera para que valga 0
                                    v_porcent = 0
                                    sender.text = v_porcent
                                End If
                            End If
                        End If
                    Next
                    ' With boxes at 40, 50 and 30 the total runs 40, then 90; 90 + 30 passes 99,
                    ' so the third box is cut to 9 and the total stops at 99.
                    If (t_porcent + v_porcent > 99) Then 'Miramos que el oficial sea 100 y sino ponemos en la ultima caja los puntos que quedan para llegar a 100
                        v_porcent = 99 - t_porcent
                        ' The clamped value goes into the box being read, the one that passes 99.
                        caja_porcent.Text = v_porcent
                    End If
                    t_porcent = t_porcent + v_porcent 'Sumamos el porcentaje que lleva el total
                End If
            Next
            ' TextBox2 gets the remainder, so in the example above it shows 1, and it is never
            ' below 1.
            TextBox2.Text = 100 - t_porcent
        Catch ex As Exception
            MsgBox("Error: " & ex.Message)
        End Try

    End Sub

    Private Sub contarasunt()
        Try
            ' Counts every control in GroupBox1, not only the group boxes; the String is converted
            ' back to a number when divided.
            Dim tot_asuntos As String = Me.GroupBox1.Controls.Count 'Almacena el total de campos/asuntos
            Dim valor_fijo As Integer = 0 'Almacena el valor fijo
            For Each c As Control In Me.GroupBox1.Controls 'Recorremos los controles de GroupBox
                Dim valor As Integer = 0 'Almacena el valor de las cajas
                If (TypeOf c Is GroupBox) Then 'Si es un groupbox lo tratamos
                    For Each txt As Control In c.Controls 'Recorremos los controles del GroupBox
                        If (TypeOf txt Is TextBox) Then 'Si es un objeto tipo TextBox
                            If (txt.Name <> "TextBox2") Then
                                ' Int truncates, so three controls give 33 in each box.
                                valor = Int(100 / tot_asuntos)
                                txt.Text = valor
                            End If
                        End If
                    Next
                End If
                ' Recomputed on each pass; a control that is not a GroupBox leaves valor at 0 and
                ' yields 100. Only the last control's result survives, so three group boxes end
                ' with 100 - 33 * 2 = 34.
                valor_fijo = 100 - (valor * (tot_asuntos - 1))
            Next
            ' With an empty GroupBox1 the loop never runs and TextBox2 gets 0.
            TextBox2.Text = valor_fijo

        Catch ex As Exception
            MsgBox("Error: " & ex.Message)
        End Try
    End Sub

End Class
