' Lets the user pick a parcel carrier and delivery slot for a shipment, then records that request.
' valorPredeterminado preselects the carrier and the 19:00 slot, either from the lowest non-zero
' price in the MRW and SEUR price boxes or from the value already saved for the shipment.
' diferencia_opcion_elegida shows how far the chosen carrier and slot sit above that lowest price.
' Button4_Click checks that packages exist and, outside agency mode, that carrier costs were
' stored; it then saves the choice, advances the shipment state and closes the form. All queries
' share the cnx connection and lect reader, and ids go through enteroSql before entering SQL text.
Imports MySql.Data.MySqlClient

Partial Public Class Bultos
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills the carrier and slot combos. In agency mode it picks the carrier whose cheapest
    ''' non-zero price is lowest. Otherwise it loads the carrier already stored for this shipment
    ''' and revision. The slot becomes 19:00 in both modes.
    ''' </summary>
    Private Sub valorPredeterminado()
        Try
            If Label46.Text = "Agencia" Then
                Dim lista_tiempo As New ArrayList
                Dim lista_tiempo2 As New ArrayList
                ' The 1000000 starting value is replaced by any real non-zero price. If every box
                ' is zero, both stay at 1000000 and the tie below goes to SEUR.
                Dim val1mrw As Decimal = 1000000
                Dim val1seur As Decimal = 1000000
                lista_tiempo.Add(FormatNumber(TextBox41.Text, 2)) 'meridiana
                lista_tiempo.Add(FormatNumber(TextBox40.Text, 2)) '10am
                lista_tiempo.Add(FormatNumber(TextBox39.Text, 2)) '12pm
                lista_tiempo.Add(FormatNumber(TextBox38.Text, 2)) '14am
                lista_tiempo.Add(FormatNumber(TextBox37.Text, 2)) '19pm
                For i As Integer = 0 To lista_tiempo.Count - 1
                    ' A zero price means the slot is not offered, so it is skipped. Example: MRW
                    ' boxes 12.50, 0, 9.80, 11.00, 8.75 give val1mrw 8.75. A non-numeric box makes
                    ' FormatNumber throw, which ends in the generic Catch message.
                    If FormatNumber(lista_tiempo(i), 2) < val1mrw And lista_tiempo(i) <> 0 Then
                        val1mrw = FormatNumber(lista_tiempo(i), 2)
                    End If
                Next
                lista_tiempo2.Add(FormatNumber(TextBox48.Text, 2)) '8:30
                lista_tiempo2.Add(FormatNumber(TextBox47.Text, 2)) '10
                lista_tiempo2.Add(FormatNumber(TextBox44.Text, 2)) '13:30
                lista_tiempo2.Add(FormatNumber(TextBox42.Text, 2)) '19
                For i As Integer = 0 To lista_tiempo2.Count - 1
                    If FormatNumber(lista_tiempo2(i), 2) < val1seur And lista_tiempo2(i) <> 0 Then
                        val1seur = FormatNumber(lista_tiempo2(i), 2)
                    End If
                Next
                lista_tiempo.Clear()
                lista_tiempo2.Clear()
                Dim transportista As String
                Dim valor_menor As Decimal
                ' The comparison is strict, so equal minimums choose SEUR. Example: MRW 8.75
                ' against SEUR 9.10 selects MRW.
                If val1mrw < val1seur Then
                    transportista = "MRW"
                    valor_menor = val1mrw
                Else
                    transportista = "SEUR"
                    valor_menor = val1seur
                End If
                ComboBox4.Text = transportista
                ' The slot is set to 19:00 whichever slot held the cheapest price.
                ComboBox5.Text = "19:00"
            Else
                If Not cnx.isOpen Then
                    cnx.abrirConexion()
                End If
                Dim consulta As String
                ' Both ids pass through enteroSql, so a blank or non-integer box throws before the
                ' query runs.
                consulta = "SELECT entrega_agencia FROM prts_datos_porte WHERE id_porte_cabecera= " & enteroSql(TextBox45.Text) & " AND revision_porte= " & enteroSql(TextBox46.Text)
                lect = cnx.consulta(consulta)
                ' Only the last row read counts. With no matching row the combos keep their
                ' current text.
                While lect.Read()
                    ComboBox4.Text = IIf(IsDBNull(lect("entrega_agencia")), "", lect("entrega_agencia"))
                    ComboBox5.Text = "19:00"
                End While
                ' The reader is closed before the next query on the same connection, because a
                ' MySqlConnection allows one open reader at a time.
                lect.Close()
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
    ''' Recomputes each carrier's cheapest non-zero price, exactly as valorPredeterminado does. It
    ''' then writes to TextBox87 and TextBox88 how much the selected carrier and slot cost above the
    ''' overall cheapest, as an amount and as a percentage.
    ''' </summary>
    Private Sub diferencia_opcion_elegida()
        Try
            Dim lista_tiempo As New ArrayList
            Dim lista_tiempo2 As New ArrayList
            Dim val1mrw As Double = 1000000
            Dim val1seur As Double = 1000000
            lista_tiempo.Add(FormatNumber(TextBox41.Text, 2)) 'meridiana
            lista_tiempo.Add(FormatNumber(TextBox40.Text, 2)) '10am
            lista_tiempo.Add(FormatNumber(TextBox39.Text, 2)) '12pm
            lista_tiempo.Add(FormatNumber(TextBox38.Text, 2)) '14am
            lista_tiempo.Add(FormatNumber(TextBox37.Text, 2)) '19pm
            For i As Integer = 0 To lista_tiempo.Count - 1
                If FormatNumber(lista_tiempo(i), 2) < val1mrw And lista_tiempo(i) <> 0 Then
                    val1mrw = FormatNumber(lista_tiempo(i), 2)
                End If
            Next
            lista_tiempo2.Add(FormatNumber(TextBox48.Text, 2)) '8:30
            lista_tiempo2.Add(FormatNumber(TextBox47.Text, 2)) '10
            lista_tiempo2.Add(FormatNumber(TextBox44.Text, 2)) '13:30
            lista_tiempo2.Add(FormatNumber(TextBox42.Text, 2)) '19
            For i As Integer = 0 To lista_tiempo2.Count - 1
                If FormatNumber(lista_tiempo2(i), 2) < val1seur And lista_tiempo2(i) <> 0 Then
                    val1seur = FormatNumber(lista_tiempo2(i), 2)
                End If
            Next
            lista_tiempo.Clear()
            lista_tiempo2.Clear()
            Dim transportista As String
            Dim valor_menor As Double
            If val1mrw < val1seur Then
                transportista = "MRW"
                valor_menor = val1mrw
            Else
                transportista = "SEUR"
                valor_menor = val1seur
            End If
            ' The caption always names the cheapest carrier with 19:00, even when its lowest price
            ' came from another slot.
            GroupBox11.Text = transportista & " 19:00"
            ' Each carrier accepts its own slot names: MRW takes 08:30, 10:00, 12:00, 14:00 and
            ' 19:00, and SEUR takes 08:30, 10:00, 13:30 and 19:00. Any other slot is cleared with
            ' a message. If ComboBox4 holds neither carrier, only the caption changes.
            If ComboBox4.Text = "MRW" Then
                If ComboBox5.Text = "08:30" Then
                    Dim dif As Double
                    Dim dif2 As Double
                    ' Example: chosen price 15.00 and valor_menor 12.00 give dif 3 and dif2 = 3 /
                    ' 12 * 100 = 25.00. The cheapest option itself shows 0 and 0.
                    dif = FormatNumber(TextBox41.Text, 2) - valor_menor
                    dif2 = FormatNumber(dif / valor_menor * 100, 2)
                    TextBox87.Text = dif
                    TextBox88.Text = dif2
                ElseIf ComboBox5.Text = "10:00" Then
                    Dim dif As Double
                    Dim dif2 As Double
                    dif = FormatNumber(TextBox40.Text, 2) - valor_menor
                    dif2 = FormatNumber(dif / valor_menor * 100, 2)
                    TextBox87.Text = dif
                    TextBox88.Text = dif2
                ElseIf ComboBox5.Text = "12:00" Then
                    Dim dif As Double
                    Dim dif2 As Double
                    dif = FormatNumber(TextBox39.Text, 2) - valor_menor
                    dif2 = FormatNumber(dif / valor_menor * 100, 2)
                    TextBox87.Text = dif
                    TextBox88.Text = dif2
                ElseIf ComboBox5.Text = "14:00" Then
                    Dim dif As Double
                    Dim dif2 As Double
                    dif = FormatNumber(TextBox38.Text, 2) - valor_menor
                    dif2 = FormatNumber(dif / valor_menor * 100, 2)
                    TextBox87.Text = dif
                    TextBox88.Text = dif2
                ElseIf ComboBox5.Text = "19:00" Then
                    Dim dif As Double
                    Dim dif2 As Double
                    dif = FormatNumber(TextBox37.Text, 2) - valor_menor
                    dif2 = FormatNumber(dif / valor_menor * 100, 2)
                    TextBox87.Text = dif
                    TextBox88.Text = dif2
                Else
                    ' Clearing the slot forces the user to pick one of the listed times for this
                    ' carrier.
                    ComboBox5.ResetText()
                    MsgBox("Opcion no disponible")
                End If
            ElseIf ComboBox4.Text = "SEUR" Then
                If ComboBox5.Text = "08:30" Then
                    Dim dif As Double
                    Dim dif2 As Double
                    dif = FormatNumber(TextBox48.Text, 2) - valor_menor
                    dif2 = FormatNumber(dif / valor_menor * 100, 2)
                    TextBox87.Text = dif
                    TextBox88.Text = dif2
                ElseIf ComboBox5.Text = "10:00" Then
                    Dim dif As Double
                    Dim dif2 As Double
                    dif = FormatNumber(TextBox47.Text, 2) - valor_menor
                    dif2 = FormatNumber(dif / valor_menor * 100, 2)
                    TextBox87.Text = dif
                    TextBox88.Text = dif2
                ElseIf ComboBox5.Text = "13:30" Then
                    Dim dif As Double
                    Dim dif2 As Double
                    dif = FormatNumber(TextBox44.Text, 2) - valor_menor
                    dif2 = FormatNumber(dif / valor_menor * 100, 2)
                    TextBox87.Text = dif
                    TextBox88.Text = dif2
                ElseIf ComboBox5.Text = "19:00" Then
                    Dim dif As Double
                    Dim dif2 As Double
                    dif = FormatNumber(TextBox42.Text, 2) - valor_menor
                    dif2 = FormatNumber(dif / valor_menor * 100, 2)
                    TextBox87.Text = dif
                    TextBox88.Text = dif2
                Else
                    ComboBox5.ResetText()
                    MsgBox("Opcion no disponible")
                End If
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
    ''' Saves the requested carrier and slot for the shipment and moves its state forward. It
    ''' returns early if the route has no packages, if a parcel carrier is chosen outside agency
    ''' mode, if no carrier cost record exists, or if either combo is empty.
    ''' </summary>
    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        Try
            If Not cnx.isOpen Then
                cnx.abrirConexion()
            End If
            ' Looks up the highest package order on the route. No packages yields NULL, which is
            ' read as 0 and stops the save.
            Dim consulta_bulto As String = "SELECT  MAX(bl.orden_bulto) AS bulto " &
                                        "FROM prts_bultos as bl " &
                                        "WHERE bl.id_ruta=" & enteroSql(TextBox86.Text)
            Dim orden_bulto As Integer = 0
            lect = cnx.consulta(consulta_bulto)
            While lect.Read()
                orden_bulto = IIf(IsDBNull(lect("bulto")), 0, lect("bulto"))
            End While
            lect.Close()
            If orden_bulto = 0 Then
                MsgBox("no ha generado ningún bulto.")
                Return
            End If
            ' Outside agency mode the slot is forced to 19:00. MRW and SEUR are refused there, and
            ' a stored transport cost is required.
            If Label46.Text <> "Agencia" Then
                ComboBox5.Text = "19:00"
                If ComboBox4.Text = "SEUR" Or ComboBox4.Text = "MRW" Then
                    MsgBox("cambiar agencia de paqueteria por transportista")
                    Return
                Else
                    If Not cnx.isOpen Then
                        cnx.abrirConexion()
                    End If
                    ' MAX always returns one row, NULL when nothing matches, so existe_trans stays
                    ' 0 exactly when no cost row exists for this shipment and revision.
                    Dim existe_transp As String = "SELECT MAX(id_propio) AS existe FROM prts_coste_transportistas WHERE id_propio= " & enteroSql(TextBox45.Text) & " AND revision= " & enteroSql(TextBox46.Text)
                    Dim existe_trans As Integer = 0
                    lect = cnx.consulta(existe_transp)
                    While lect.Read()
                        existe_trans = IIf(IsDBNull(lect("existe")), 0, lect("existe"))
                    End While
                    lect.Close()
                    If existe_trans = 0 Then
                        MsgBox("grabar primero los costes de transportista")
                        Return
                    End If
                End If
            End If
            ' Either empty combo blocks the save.
            If ComboBox4.Text = "" Or ComboBox5.Text = "" Then
                MsgBox("Selecciona Agencia de transporte y servicio solicitado")
            Else
                ' One timestamp serves both writes, so the closed state's fecha_fin equals the new
                ' state's fecha_inicio.
                Dim fechahora As String = DateTime.Now.ToString("yyyy-MM-dd HH:mm:ss")
                If Not cnx.isOpen Then
                    cnx.abrirConexion()
                End If
                Dim consulta As String
                ' The current state is the row whose fecha_fin is NULL. If several match, the last
                ' one read wins.
                consulta = "SELECT
	id_tipo_estado 
FROM
	prts_estados_porte 
WHERE
	id_propio = " & enteroSql(TextBox45.Text) & " And fecha_fin Is NULL"
                Dim estado As String
                lect = cnx.consulta(consulta)
                While lect.Read()
                    estado = lect("id_tipo_estado")
                End While
                lect.Close()
                Dim empleado As String = enteroSql(_auth_id)

                If Not cnx.isOpen Then
                    cnx.abrirConexion()
                End If
                ' Combo text is escaped because it is placed inside quoted SQL string literals.
                Dim agenciaentrega As String = MySqlHelper.EscapeString(ComboBox4.Text)
                Dim horariosolicitado As String = MySqlHelper.EscapeString(ComboBox5.Text)
                Dim actualizar_datos_entrega As String = "UPDATE prts_datos_porte SET entrega_agencia= '" & agenciaentrega & "', entrega_servicio= '" & horariosolicitado & "' WHERE id_porte_cabecera = " & enteroSql(TextBox45.Text) & " AND revision_porte= " & enteroSql(TextBox46.Text)
                cnx.manipuladorDatos(actualizar_datos_entrega)
                ' State 1 moves to 2 and state 2 moves to 4. Every state has its delivery data
                ' saved above, but only these two are changed here.
                If estado = 1 Then
                    If Not cnx.isOpen Then
                        cnx.abrirConexion()
                    End If
                    Dim actualizarestado As String = "UPDATE prts_estados_porte SET fecha_fin='" & fechahora & "' WHERE id_propio= " & enteroSql(TextBox45.Text) & " and fecha_fin is null"
                    Dim actualizarestado2 As String = "INSERT INTO prts_estados_porte (id_propio, id_tipo_estado, fecha_inicio, revision, cod_empleado) VALUES(" & enteroSql(TextBox45.Text) & ", 2, '" & fechahora & "', '" & enteroSql(TextBox46.Text) & "', " & empleado & ")"
                    ' The UPDATE must run before the INSERT. Otherwise the new row, whose
                    ' fecha_fin is also NULL, would be closed by the same WHERE clause.
                    cnx.manipuladorDatos(actualizarestado)
                    cnx.manipuladorDatos(actualizarestado2)
                    ' The email is sent only after both state writes have completed.
                    mandar_email_solicitado()
                ElseIf estado = 2 Then
                    If Not cnx.isOpen Then
                        cnx.abrirConexion()
                    End If
                    Dim actualizarestado As String = "UPDATE prts_estados_porte SET fecha_fin='" & fechahora & "' WHERE id_propio= " & enteroSql(TextBox45.Text) & " and fecha_fin is null"
                    Dim actualizarestado2 As String = "INSERT INTO prts_estados_porte (id_propio, id_tipo_estado, fecha_inicio, revision, cod_empleado) VALUES(" & enteroSql(TextBox45.Text) & ", 4, '" & fechahora & "', '" & enteroSql(TextBox46.Text) & "', " & empleado & ")"
                    cnx.manipuladorDatos(actualizarestado)
                    cnx.manipuladorDatos(actualizarestado2)
                    mandar_email_solicitado()
                ElseIf estado = 4 Then

                End If
                ' The form closes after any save that passes the checks, whatever the state. The
                ' connection is closed afterwards.
                Me.Close()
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
    Private Sub Bultos_Closed(sender As Object, e As EventArgs) Handles Me.Closed
        AddHandler Me.Closed, AddressOf formportes.FormPortes_Load
    End Sub
    ''' <summary>
    ''' Copies the carrier into agenciab before recomputing, so both hold the same current
    ''' selection.
    ''' </summary>
    Private Sub ComboBox4_SelectedIndexChanged(sender As Object, e As EventArgs)
        agenciab = ComboBox4.Text
        diferencia_opcion_elegida()
    End Sub
    ''' <summary>
    ''' Parses the text as a whole number with the invariant culture and returns its plain form.
    ''' Surrounding spaces and a leading sign are accepted, so " +007 " becomes "7". Empty, decimal
    ''' or out-of-range text throws, and the callers' generic Catch reports it.
    ''' </summary>
    Private Function enteroSql(texto As String) As String
        Return Long.Parse(texto, System.Globalization.NumberStyles.Integer, System.Globalization.CultureInfo.InvariantCulture).ToString(System.Globalization.CultureInfo.InvariantCulture)
    End Function
End Class
