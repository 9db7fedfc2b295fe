' Prices parcel shipments for a form by filling text boxes with carrier rates looked up in the
' prts_preciario table, then picks which agency and delivery hour to use. MRW_SEUR drives the run:
' it calls the zone lookup, then each carrier's base-price routine once per service box, then the
' weight-supplement routines, and finally the SEUR fuel surcharge, which reads the boxes already
' filled above it. The price routines share the form-level connection cnx and reader lect. Each
' routine opens cnx if it is closed and closes it when done, so calls must run one after another.
' seleccionaragenciaservicio then reads the resulting prices, or a stored agency, to set ComboBox4
' and ComboBox5.
Imports System.Data.SqlClient
Imports MySql.Data
Imports MySql.Data.MySqlClient
Imports System.Math
Imports itextsharp.text
Imports itextsharp.text.pdf

Partial Public Class Bultos
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' When Label46 reads "Agencia", scans the candidate price boxes in a fixed order and keeps the
    ''' lowest nonzero one; ties keep the earlier box because the test is strict. Example:
    ''' TextBox37=12.5, TextBox42=10 and all others 0 gives MRW 19:00 first, then SEUR 19:00.
    ''' </summary>
    Private Sub seleccionaragenciaservicio()
        If Label46.Text = "Agencia" Then
            ' Starting ceiling, so the first nonzero price below it wins; if every box is zero,
            ' ComboBox4 and ComboBox5 keep their previous text.
            Dim menor As Decimal = 1000000
            If TextBox37.Text <> 0 And TextBox37.Text < menor Then
                menor = Val(TextBox37.Text)
                ComboBox5.Text = "19:00"
                ComboBox4.Text = "MRW"
            End If
            If TextBox38.Text <> 0 And TextBox38.Text < menor Then
                menor = Val(TextBox38.Text)
                ComboBox5.Text = "14:00"
                ComboBox4.Text = "MRW"
            End If
            If TextBox39.Text <> 0 And TextBox39.Text < menor Then
                menor = Val(TextBox39.Text)
                ComboBox5.Text = "12:00"
                ComboBox4.Text = "MRW"
            End If
            If TextBox40.Text <> 0 And TextBox40.Text < menor Then
                menor = Val(TextBox40.Text)
                ComboBox5.Text = "10:00"
                ComboBox4.Text = "MRW"
            End If
            If TextBox41.Text <> 0 And TextBox41.Text < menor Then
                menor = Val(TextBox41.Text)
                ComboBox5.Text = "10:00"
                ComboBox4.Text = "MRW"
            End If
            If TextBox42.Text <> 0 And TextBox42.Text < menor Then
                menor = Val(TextBox42.Text)
                ComboBox5.Text = "19:00"
                ComboBox4.Text = "SEUR"
            End If
            If TextBox44.Text <> 0 And TextBox44.Text < menor Then
                menor = Val(TextBox44.Text)
                ComboBox5.Text = "13:30"
                ComboBox4.Text = "SEUR"
            End If
            If TextBox47.Text <> 0 And TextBox47.Text < menor Then
                menor = Val(TextBox47.Text)
                ComboBox5.Text = "10:00"
                ComboBox4.Text = "SEUR"
            End If
            If TextBox48.Text <> 0 And TextBox48.Text < menor Then
                menor = Val(TextBox48.Text)
                ComboBox5.Text = "08:30"
                ComboBox4.Text = "SEUR"
            End If
        Else
            ' Outside "Agencia" mode, the agency comes from the stored transport cost record
            ' matching the item id and revision.
            Dim consulta = "SELECT id_agencia FROM prts_coste_transportistas WHERE id_propio= '" & MySqlHelper.EscapeString(TextBox45.Text) & "' AND revision= '" & MySqlHelper.EscapeString(TextBox46.Text) & "'"
            lect = cnx.consulta(consulta)
            ' Each row overwrites ComboBox4, so the last row wins; with no rows the box is
            ' unchanged, and a NULL agency becomes empty text.
            While lect.Read
                ComboBox4.Text = IIf(IsDBNull(lect("id_agencia")), "", lect("id_agencia"))
            End While
            lect.Close()
        End If
    End Sub
    ''' <summary>
    ''' Order matters: the zone is resolved first, and combustibleSEUR runs after the SEUR base and
    ''' weight prices because it sums the boxes above it. The label passed with each box supplies
    ''' the service hour used as the preciario key.
    ''' </summary>
    Private Sub MRW_SEUR()
        obtener_zona()

        preciobaseMRW(TextBox11, Label5)
        preciobaseMRW(TextBox12, Label6)
        preciobaseMRW(TextBox13, Label7)
        preciobaseMRW(TextBox14, Label9)
        preciobaseMRW(TextBox15, Label10)
        fijopesoMRW()

        preciobaseSEUR(TextBox73, Label5)
        preciobaseSEUR(TextBox72, Label6)
        preciobaseSEUR(TextBox71, Label8)
        preciobaseSEUR(TextBox69, Label10)
        fijopesoSEUR()
        combustibleSEUR(TextBox85, GroupBox6)
        combustibleSEUR(TextBox84, GroupBox6)
        combustibleSEUR(TextBox83, GroupBox6)
        combustibleSEUR(TextBox82, GroupBox6)
        Largo3000SEUR()
        NopaletizadoSEUR()
        PrecioBaseNacex(TextBox107, Label10)
        PrecioBaseNacex(TextBox109, Label6)
        PrecioBaseNacex(TextBox108, Label7)
        fijoNacex()
        PrecioBaseTNT(TextBox111, Label10)
        PrecioBaseTNT(TextBox112, Label7)
        PrecioBaseTNT(TextBox113, Label6)
        PrecioBaseTNT(TextBox131, Label55)
        fijoTNT()
    End Sub
    ''' <summary>
    ''' MRW price for one service: a size bucket from TextBox1, the weight from TextBox8 rounded to
    ''' 5 kg, a base row up to 40 kg plus a per-5 kg extra row, written into sender.
    ''' </summary>
    Private Function preciobaseMRW(ByVal sender As TextBox, ByVal l As Label)
        Try
            If Not cnx.isOpen Then cnx.abrirConexion()
            ' Buckets of 50 per started 500 units, e.g. 1200 gives Fix(2.4)=2, so (2+1)*50=150.
            Dim dimension As Integer = ((Fix((Double.Parse(TextBox1.Text) / 500)) + 1) * 50)
            ' Anything under 500 gives 50, which is raised to 100, so 100 is the smallest bucket
            ' looked up.
            If dimension < 51 Then dimension = 100
            Dim tarifa As String = "SOLVIREL"
            Dim tipoMRW As String = ""
            Dim zonas As String = "SELECT pais, provincia FROM prts_direcciones_envio WHERE prts_direcciones_envio.nombre_direccion='" & MySqlHelper.EscapeString(ComboBox2.Text) & "'"
            Dim pais, provincia As String
            lect = cnx.consulta(zonas)
            ' Keeps the last matching address; with none, provincia stays Nothing and the next
            ' query substitutes an empty string.
            While lect.Read
                pais = lect("pais")
                provincia = lect("provincia")
            End While
            lect.Close()
            Dim consultatipoMRW As String = "SELECT ze.tipo_mrw FROM prts_zonas_envio AS ze
LEFT JOIN provincias AS p ON p.cod_prov=ze.origen
WHERE ze.provincia= '" & MySqlHelper.EscapeString(If(provincia, "")) & "' AND ze.origen= " & ComboBox1.SelectedValue
            lect = cnx.consulta(consultatipoMRW)
            While lect.Read
                tipoMRW = lect("tipo_mrw")
            End While
            lect.Close()
            Dim cpeso As Integer
            ' Multiples of 5 pass through; other weights are divided by 5, passed through
            ' funciones.Redondeo to 0 decimals and multiplied back by 5.
            If Double.Parse(TextBox8.Text) Mod 5 = 0 Then
                cpeso = Double.Parse(TextBox8.Text)
            Else
                cpeso = funciones.Redondeo(Double.Parse(TextBox8.Text) / 5, 0) * 5
            End If
            Dim basepeso As Integer = 0
            Dim adicionalpeso As Integer = 0
            ' Weights above 40 kg split into a 40 kg base and 5 kg steps, e.g. cpeso 55 gives
            ' basepeso 40 and adicionalpeso 3.
            If cpeso > 40 Then
                basepeso = 40
                adicionalpeso = (cpeso - 40) / 5
            Else
                basepeso = cpeso
            End If
            Dim servicio As String = l.Text
            Dim consulta As String
            ' Keyed by agency, tariff, service hour, base weight and size bucket; with no matching
            ' row precio stays 0.
            consulta = "SELECT precio FROM prts_preciario WHERE agencia='MRW' and tarifa='" & tarifa & "' and servicio='" & servicio & "' and  peso='" & basepeso & "' and dimensiones='" & dimension & "'"
            lect = cnx.consulta(consulta)
            Dim precio As Decimal = 0
            Dim precioadicional As Decimal = 0
            While lect.Read()
                precio = lect("precio")
            End While
            lect.Close()
            Dim consultaadicional As String
            ' The 5 kg extra rate is multiplied by the step count, so it adds nothing when cpeso
            ' is 40 or less.
            consultaadicional = "SELECT precio FROM prts_preciario WHERE agencia='MRW' and tarifa='" & tarifa & "' and servicio='" & servicio & "' and adicional='adicional' and  peso=5"
            lect = cnx.consulta(consultaadicional)
            While lect.Read()
                precioadicional = lect("precio") * adicionalpeso
            End While
            lect.Close()
            ' Above 80 kg or a 300 bucket the box gets 0 instead of a price.
            If cpeso > 80 Or dimension > 300 Then
                sender.Text = 0
            Else
                sender.Text = Val(precio + precioadicional)
            End If
            ' The connection is closed after every call; the next call reopens it.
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
    ''' Resets ten MRW supplement boxes to 0.00, then fills one group by weight band: 9 for 40 to
    ''' under 60 kg, 15 for 60 to 80 kg; the first box of each group stays 0.00.
    ''' </summary>
    Private Sub fijopesoMRW()
        Try
            TextBox20.Text = FormatNumber(0, 2)
            TextBox19.Text = FormatNumber(0, 2)
            TextBox18.Text = FormatNumber(0, 2)
            TextBox17.Text = FormatNumber(0, 2)
            TextBox16.Text = FormatNumber(0, 2)
            TextBox26.Text = FormatNumber(0, 2)
            TextBox24.Text = FormatNumber(0, 2)
            TextBox23.Text = FormatNumber(0, 2)
            TextBox22.Text = FormatNumber(0, 2)
            TextBox21.Text = FormatNumber(0, 2)
            Dim suplemento40_60 As Double = 9
            Dim suplemento60_80 As Double = 15
            ' Unlike preciobaseMRW there is no raise to 100 here; only buckets above 300 matter,
            ' and they leave every supplement at zero.
            Dim dimension As Integer = ((Int(Double.Parse(TextBox1.Text) / 500)) + 1) * 50
            If dimension > 300 Then
            Else
                ' Uses the raw TextBox8 weight, not the 5 kg rounding; exactly 60 falls in the
                ' second band, and above 80 everything stays zero. Example: 45 sets TextBox19 to
                ' TextBox16 to 9.00.
                If Val(TextBox8.Text) >= 40 And Val(TextBox8.Text) < 60 Then
                    TextBox20.Text = FormatNumber(0, 2)
                    TextBox19.Text = FormatNumber(suplemento40_60, 2)
                    TextBox18.Text = FormatNumber(suplemento40_60, 2)
                    TextBox17.Text = FormatNumber(suplemento40_60, 2)
                    TextBox16.Text = FormatNumber(suplemento40_60, 2)
                ElseIf Val(TextBox8.Text) >= 60 And Val(TextBox8.Text) <= 80 Then
                    TextBox26.Text = FormatNumber(0, 2)
                    TextBox24.Text = FormatNumber(suplemento60_80, 2)
                    TextBox23.Text = FormatNumber(suplemento60_80, 2)
                    TextBox22.Text = FormatNumber(suplemento60_80, 2)
                    TextBox21.Text = FormatNumber(suplemento60_80, 2)
                Else
                    TextBox20.Text = FormatNumber(0, 2)
                    TextBox19.Text = FormatNumber(0, 2)
                    TextBox18.Text = FormatNumber(0, 2)
                    TextBox17.Text = FormatNumber(0, 2)
                    TextBox16.Text = FormatNumber(0, 2)
                    TextBox26.Text = FormatNumber(0, 2)
                    TextBox24.Text = FormatNumber(0, 2)
                    TextBox23.Text = FormatNumber(0, 2)
                    TextBox22.Text = FormatNumber(0, 2)
                    TextBox21.Text = FormatNumber(0, 2)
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
    ''' SEUR price for one service: the rate depends on the destination zone type, the service hour
    ''' and the integer weight, with per-kg extras above the base table.
    ''' </summary>
    Private Function preciobaseSEUR(ByVal sender As TextBox, ByVal l As Label)
        Try
            If Not cnx.isOpen Then cnx.abrirConexion()
            Dim dimension As Integer = ((Int(Val(TextBox1.Text) / 500)) + 1) * 50
            Dim tarifa As String = "SOLVIREL"
            Dim zonas As String = "SELECT pais, provincia FROM prts_direcciones_envio WHERE prts_direcciones_envio.nombre_direccion='" & MySqlHelper.EscapeString(ComboBox2.Text) & "'"
            Dim pais, provincia As String
            lect = cnx.consulta(zonas)
            While lect.Read
                pais = lect("pais")
                provincia = lect("provincia")
            End While
            lect.Close()
            Dim tipoSEUR As String = ""
            ' The origin province is resolved inside the query from the delegation address whose
            ' id is ComboBox1's selected value, passed as parameter @p0.
            Dim consultatipoSEUR As String = "SELECT tipo_seur FROM prts_zonas_envio WHERE prts_zonas_envio.provincia='" & MySqlHelper.EscapeString(If(provincia, "")) & "' AND prts_zonas_envio.origen=(SELECT p.cod_prov FROM provincias AS p LEFT JOIN prts_direcciones_envio AS de ON de.provincia=p.provincia WHERE de.id_direccionDelegacion=@p0)"
            lect = cnx.consulta(consultatipoSEUR, ComboBox1.SelectedValue)
            While lect.Read
                tipoSEUR = lect("tipo_seur")
            End While
            lect.Close()
            Dim servicio As String = l.Text
            Dim peso As Integer = Double.Parse(TextBox8.Text)
            Dim basepeso As Integer = 0
            Dim adicionalpeso As Integer = 0
            ' Only the 19:00 service is split above 290 kg, e.g. 300 kg uses the 290 kg row plus
            ' 10 times the 1 kg extra rate.
            If peso > 290 And servicio = "19:00" Then
                basepeso = 290
                adicionalpeso = peso - 290
            Else
                basepeso = peso
            End If
            Dim consulta As String
            consulta = "SELECT precio FROM prts_preciario WHERE agencia='SEUR' and tarifa='" & tarifa & "' and servicio='" & servicio & "' and  peso='" & basepeso & "' and zona='" & tipoSEUR & "'"
            lect = cnx.consulta(consulta)
            Dim precio As Decimal = 0
            Dim precioadicional As Decimal = 0
            Dim precioadicional2 As Decimal = 0
            While lect.Read()
                precio = lect("precio")
            End While
            lect.Close()
            Dim consultaadicional As String
            ' The 1 kg extra rate for the zone; with adicionalpeso 0 it contributes nothing.
            consultaadicional = "SELECT precio FROM prts_preciario WHERE agencia='SEUR' and tarifa='" & tarifa & "' and servicio='" & servicio & "' and adicional='adicional' and  peso=1 and zona='" & tipoSEUR & "'"
            lect = cnx.consulta(consultaadicional)
            While lect.Read()
                precioadicional = lect("precio") * adicionalpeso
            End While
            lect.Close()
            Dim consultaadicional2 As String
            ' Has no weight filter, so the loop keeps the last matching extra row and multiplies
            ' its rate by the full weight.
            consultaadicional2 = "SELECT precio FROM prts_preciario WHERE agencia='SEUR' and tarifa='" & tarifa & "' and servicio='" & servicio & "' and adicional='adicional' and zona='" & tipoSEUR & "'"
            lect = cnx.consulta(consultaadicional2)
            While lect.Read()
                precioadicional2 = lect("precio") * peso
            End While
            lect.Close()
            ' Other services over 100 kg are priced purely per kilo, e.g. 120 kg gives 120 times
            ' that rate, ignoring the base table.
            If peso > 100 And servicio <> "19:00" Then
                sender.Text = Double.Parse(precioadicional2)
            Else
                sender.Text = Double.Parse(precio + precioadicional)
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
    ''' <summary>
    ''' Fuel surcharge: sums the numbers in every control of the group box that shares sender's X
    ''' position and sits above it, then takes 5%.
    ''' </summary>
    Private Function combustibleSEUR(ByVal sender As TextBox, ByVal gb As GroupBox) As Double
        Try
            ' The running sum is kept in sender.Text itself, so it starts at zero; sender is
            ' skipped because its own Y is not less than itself.
            sender.Text = 0
            For Each c As Control In gb.Controls
                ' Empty text counts as 0, and dots become commas before parsing, so the text is
                ' read with a comma as the decimal mark.
                If c.Location.X = sender.Location.X And c.Location.Y < sender.Location.Y Then
                    sender.Text = FormatNumber(Double.Parse(
                        IIf(c.Text = "", 0, c.Text.Replace(".", ",")) +
                        Double.Parse(IIf(sender.Text = "", 0, sender.Text.Replace(".", ",")))), 2)
                End If
            Next
            ' Example: 20 and 4 above in the column sum to 24.00, giving 1.20.
            sender.Text = FormatNumber(sender.Text * 0.05, 2)
        Catch ex As MySqlException
            MsgBox("Error numero " & ex.Number & ": " & ex.Message)
            cnx.cerrarConexion()
        Catch ex As Exception
            MsgBox("Error: " & ex.Message)
            cnx.cerrarConexion()
        End Try
    End Function
End Class
