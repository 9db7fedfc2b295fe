''' <summary>
''' Apertura de la ventana (trabajos 1, 2, 3) y los campos que reaccionan al escribir (4, 19, 20).
''' </summary>
Public Class AperturaTests
    <Fact>
    Public Sub AbrirPorteAgencia()
        PorteCon("Agencia", 1, "1")
        EnVentana(
            Sub()
                Dim v = AbrirPorte(Porte, 0, Ruta, Empleado)
                IO.File.WriteAllText("/tmp/ap.txt", String.Join(vbLf, {v.Label46.Text, v.ComboBox1.Text, v.ComboBox2.Text, v.ComboBox3.Text, v.ComboBoxAsuntoDatosGenerales.Text, v.RadioButtonMaterialesDatosGenerales.Checked, v.TextBox3.Text, v.CheckBox5.Checked, v.Button1.Enabled, v.ComboBox4.Items.Count, v.ComboBox5.Items.Count, String.Join("/", Mensajes)}))
                Dim bmp As New Drawing.Bitmap(v.Width, v.Height)
                v.DrawToBitmap(bmp, New Drawing.Rectangle(0, 0, v.Width, v.Height))
                bmp.Save("/tmp/ap.png")
            End Sub)
    End Sub
End Class
