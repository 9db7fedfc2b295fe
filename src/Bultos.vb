Imports MySql.Data.MySqlClient
Imports System.Security.Cryptography
Imports Renci.SshNet
Imports itextsharp
Imports itextsharp.text
Imports itextsharp.text.pdf
Imports System.Drawing.Printing
Imports System.Data.SqlClient
Imports System.Net.Mail
Imports System.ServiceModel
Imports System.Security.Cryptography.X509Certificates
Imports System.Drawing.Imaging
Imports System.Data.OleDb
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Bultos
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes the base Form dispose run even when disposing the components
        ' container throws, so the window handle and the child controls are still released.
        Try
            ' disposing is False on the finalizer path, and then the managed container is left
            ' alone. The IsNot Nothing check covers a Dispose that happens before
            ' InitializeComponent has created the container.
            If disposing AndAlso components IsNot Nothing Then
                ' Disposing the container disposes each component that was registered with it.
                components.Dispose()
            End If
        Finally
            ' The base dispose runs last and once, after the container, and receives the same
            ' flag.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.TextBox46 = New System.Windows.Forms.TextBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.TextBox45 = New System.Windows.Forms.TextBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.GroupBoxBultosDatosRecogida = New System.Windows.Forms.GroupBox()
        Me.TextBox8 = New System.Windows.Forms.TextBox()
        Me.LabelPesoBultos = New System.Windows.Forms.Label()
        Me.TextBox7 = New System.Windows.Forms.TextBox()
        Me.RadioButtonOtroBultos = New System.Windows.Forms.RadioButton()
        Me.TextBox6 = New System.Windows.Forms.TextBox()
        Me.LabelAnchoBultos = New System.Windows.Forms.Label()
        Me.TextBox5 = New System.Windows.Forms.TextBox()
        Me.LabelAltoBultos = New System.Windows.Forms.Label()
        Me.TextBox4 = New System.Windows.Forms.TextBox()
        Me.LabelLargoBultos = New System.Windows.Forms.Label()
        Me.RadioButtonSobreBultos = New System.Windows.Forms.RadioButton()
        Me.RadioButtonPaqueteBultos = New System.Windows.Forms.RadioButton()
        Me.RadioButtonCajaBultos = New System.Windows.Forms.RadioButton()
        Me.RadioButtonPaletBultos = New System.Windows.Forms.RadioButton()
        Me.TextBox3 = New System.Windows.Forms.TextBox()
        Me.LabelCantidadBultos = New System.Windows.Forms.Label()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.RadioButton3 = New System.Windows.Forms.RadioButton()
        Me.RadioButton4 = New System.Windows.Forms.RadioButton()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.RadioButton5 = New System.Windows.Forms.RadioButton()
        Me.RadioButton6 = New System.Windows.Forms.RadioButton()
        Me.GroupBox10 = New System.Windows.Forms.GroupBox()
        Me.RadioButton14 = New System.Windows.Forms.RadioButton()
        Me.RadioButton15 = New System.Windows.Forms.RadioButton()
        Me.TextBox25 = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.TextBox9 = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.ComboBoxAsuntoDatosGenerales = New System.Windows.Forms.ComboBox()
        Me.LabelAsuntoDatosGenerales = New System.Windows.Forms.Label()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.TextBox10 = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.TextBox37 = New System.Windows.Forms.TextBox()
        Me.TextBox38 = New System.Windows.Forms.TextBox()
        Me.TextBox39 = New System.Windows.Forms.TextBox()
        Me.TextBox40 = New System.Windows.Forms.TextBox()
        Me.TextBox41 = New System.Windows.Forms.TextBox()
        Me.TextBox32 = New System.Windows.Forms.TextBox()
        Me.TextBox33 = New System.Windows.Forms.TextBox()
        Me.TextBox34 = New System.Windows.Forms.TextBox()
        Me.TextBox35 = New System.Windows.Forms.TextBox()
        Me.TextBox36 = New System.Windows.Forms.TextBox()
        Me.TextBox27 = New System.Windows.Forms.TextBox()
        Me.TextBox28 = New System.Windows.Forms.TextBox()
        Me.TextBox29 = New System.Windows.Forms.TextBox()
        Me.TextBox30 = New System.Windows.Forms.TextBox()
        Me.TextBox31 = New System.Windows.Forms.TextBox()
        Me.TextBox21 = New System.Windows.Forms.TextBox()
        Me.TextBox22 = New System.Windows.Forms.TextBox()
        Me.TextBox23 = New System.Windows.Forms.TextBox()
        Me.TextBox24 = New System.Windows.Forms.TextBox()
        Me.TextBox26 = New System.Windows.Forms.TextBox()
        Me.TextBox16 = New System.Windows.Forms.TextBox()
        Me.TextBox17 = New System.Windows.Forms.TextBox()
        Me.TextBox18 = New System.Windows.Forms.TextBox()
        Me.TextBox19 = New System.Windows.Forms.TextBox()
        Me.TextBox20 = New System.Windows.Forms.TextBox()
        Me.TextBox15 = New System.Windows.Forms.TextBox()
        Me.TextBox14 = New System.Windows.Forms.TextBox()
        Me.TextBox13 = New System.Windows.Forms.TextBox()
        Me.TextBox12 = New System.Windows.Forms.TextBox()
        Me.TextBox11 = New System.Windows.Forms.TextBox()
        Me.TextBox80 = New System.Windows.Forms.TextBox()
        Me.TextBox76 = New System.Windows.Forms.TextBox()
        Me.TextBox77 = New System.Windows.Forms.TextBox()
        Me.TextBox78 = New System.Windows.Forms.TextBox()
        Me.TextBox79 = New System.Windows.Forms.TextBox()
        Me.TextBox65 = New System.Windows.Forms.TextBox()
        Me.TextBox70 = New System.Windows.Forms.TextBox()
        Me.TextBox74 = New System.Windows.Forms.TextBox()
        Me.TextBox75 = New System.Windows.Forms.TextBox()
        Me.TextBox43 = New System.Windows.Forms.TextBox()
        Me.TextBox50 = New System.Windows.Forms.TextBox()
        Me.TextBox55 = New System.Windows.Forms.TextBox()
        Me.TextBox60 = New System.Windows.Forms.TextBox()
        Me.TextBox42 = New System.Windows.Forms.TextBox()
        Me.TextBox44 = New System.Windows.Forms.TextBox()
        Me.TextBox47 = New System.Windows.Forms.TextBox()
        Me.TextBox48 = New System.Windows.Forms.TextBox()
        Me.TextBox49 = New System.Windows.Forms.TextBox()
        Me.TextBox51 = New System.Windows.Forms.TextBox()
        Me.TextBox52 = New System.Windows.Forms.TextBox()
        Me.TextBox53 = New System.Windows.Forms.TextBox()
        Me.TextBox54 = New System.Windows.Forms.TextBox()
        Me.TextBox56 = New System.Windows.Forms.TextBox()
        Me.TextBox57 = New System.Windows.Forms.TextBox()
        Me.TextBox58 = New System.Windows.Forms.TextBox()
        Me.TextBox59 = New System.Windows.Forms.TextBox()
        Me.TextBox61 = New System.Windows.Forms.TextBox()
        Me.TextBox62 = New System.Windows.Forms.TextBox()
        Me.TextBox63 = New System.Windows.Forms.TextBox()
        Me.TextBox64 = New System.Windows.Forms.TextBox()
        Me.TextBox66 = New System.Windows.Forms.TextBox()
        Me.TextBox67 = New System.Windows.Forms.TextBox()
        Me.TextBox68 = New System.Windows.Forms.TextBox()
        Me.TextBox69 = New System.Windows.Forms.TextBox()
        Me.TextBox71 = New System.Windows.Forms.TextBox()
        Me.TextBox72 = New System.Windows.Forms.TextBox()
        Me.TextBox73 = New System.Windows.Forms.TextBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.ComboBox2 = New System.Windows.Forms.ComboBox()
        Me.ComboBox1 = New System.Windows.Forms.ComboBox()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.GroupBox8 = New System.Windows.Forms.GroupBox()
        Me.RadioButton8 = New System.Windows.Forms.RadioButton()
        Me.RadioButton7 = New System.Windows.Forms.RadioButton()
        Me.RadioButton2 = New System.Windows.Forms.RadioButton()
        Me.RadioButton1 = New System.Windows.Forms.RadioButton()
        Me.TextBox81 = New System.Windows.Forms.TextBox()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.TextBox82 = New System.Windows.Forms.TextBox()
        Me.TextBox83 = New System.Windows.Forms.TextBox()
        Me.TextBox84 = New System.Windows.Forms.TextBox()
        Me.TextBox85 = New System.Windows.Forms.TextBox()
        Me.CheckBox3 = New System.Windows.Forms.CheckBox()
        Me.GroupBox9 = New System.Windows.Forms.GroupBox()
        Me.TextBox86 = New System.Windows.Forms.TextBox()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.BackgroundWorker1 = New System.ComponentModel.BackgroundWorker()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.GroupBoxClasificacionEnvioAsuntoDatosGenerales = New System.Windows.Forms.GroupBox()
        Me.RadioButtonEnvioClienteDatosGenerales = New System.Windows.Forms.RadioButton()
        Me.RadioButtonMaterialesDatosGenerales = New System.Windows.Forms.RadioButton()
        Me.RadioButtonCorrespondenciaAsuntoDatosGenerales = New System.Windows.Forms.RadioButton()
        Me.RadioButtonHerramientasAsuntoDatosGenerales = New System.Windows.Forms.RadioButton()
        Me.CheckBox2 = New System.Windows.Forms.CheckBox()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.Column1 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column19 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column17 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column18 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column11 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column8 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column9 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column10 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column15 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column12 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column13 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column14 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column16 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column20 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Button7 = New System.Windows.Forms.Button()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.ComboBox5 = New System.Windows.Forms.ComboBox()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.ComboBox4 = New System.Windows.Forms.ComboBox()
        Me.CheckBox4 = New System.Windows.Forms.CheckBox()
        Me.GroupBox11 = New System.Windows.Forms.GroupBox()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.TextBox88 = New System.Windows.Forms.TextBox()
        Me.TextBox87 = New System.Windows.Forms.TextBox()
        Me.DateTimePicker1 = New System.Windows.Forms.DateTimePicker()
        Me.ComboBox9 = New System.Windows.Forms.ComboBox()
        Me.ComboBox8 = New System.Windows.Forms.ComboBox()
        Me.ComboBox7 = New System.Windows.Forms.ComboBox()
        Me.ComboBox6 = New System.Windows.Forms.ComboBox()
        Me.TextBox99 = New System.Windows.Forms.TextBox()
        Me.TextBox100 = New System.Windows.Forms.TextBox()
        Me.TextBox101 = New System.Windows.Forms.TextBox()
        Me.TextBox102 = New System.Windows.Forms.TextBox()
        Me.TextBox103 = New System.Windows.Forms.TextBox()
        Me.TextBox94 = New System.Windows.Forms.TextBox()
        Me.TextBox95 = New System.Windows.Forms.TextBox()
        Me.TextBox96 = New System.Windows.Forms.TextBox()
        Me.TextBox97 = New System.Windows.Forms.TextBox()
        Me.TextBox98 = New System.Windows.Forms.TextBox()
        Me.TextBox89 = New System.Windows.Forms.TextBox()
        Me.TextBox90 = New System.Windows.Forms.TextBox()
        Me.TextBox91 = New System.Windows.Forms.TextBox()
        Me.TextBox92 = New System.Windows.Forms.TextBox()
        Me.TextBox93 = New System.Windows.Forms.TextBox()
        Me.TextBox104 = New System.Windows.Forms.TextBox()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.Button8 = New System.Windows.Forms.Button()
        Me.GroupBox12 = New System.Windows.Forms.GroupBox()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.TextBox105 = New System.Windows.Forms.TextBox()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.ComboBox3 = New System.Windows.Forms.ComboBox()
        Me.Button9 = New System.Windows.Forms.Button()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.TextBox106 = New System.Windows.Forms.TextBox()
        Me.ButtonSubir = New System.Windows.Forms.Button()
        Me.ListBox1 = New System.Windows.Forms.ListBox()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.ButtonQuitar = New System.Windows.Forms.Button()
        Me.ButtonAñadir = New System.Windows.Forms.Button()
        Me.GroupBox13 = New System.Windows.Forms.GroupBox()
        Me.Button10 = New System.Windows.Forms.Button()
        Me.Button11 = New System.Windows.Forms.Button()
        Me.Button12 = New System.Windows.Forms.Button()
        Me.Button13 = New System.Windows.Forms.Button()
        Me.Button14 = New System.Windows.Forms.Button()
        Me.Button15 = New System.Windows.Forms.Button()
        Me.GroupBox15 = New System.Windows.Forms.GroupBox()
        Me.GroupBox14 = New System.Windows.Forms.GroupBox()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.TextBox111 = New System.Windows.Forms.TextBox()
        Me.TextBox112 = New System.Windows.Forms.TextBox()
        Me.TextBox113 = New System.Windows.Forms.TextBox()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.TextBox107 = New System.Windows.Forms.TextBox()
        Me.TextBox108 = New System.Windows.Forms.TextBox()
        Me.TextBox109 = New System.Windows.Forms.TextBox()
        Me.Button16 = New System.Windows.Forms.Button()
        Me.CheckBox5 = New System.Windows.Forms.CheckBox()
        Me.TextBox115 = New System.Windows.Forms.TextBox()
        Me.TextBox116 = New System.Windows.Forms.TextBox()
        Me.TextBox117 = New System.Windows.Forms.TextBox()
        Me.Label50 = New System.Windows.Forms.Label()
        Me.Label53 = New System.Windows.Forms.Label()
        Me.TextBox122 = New System.Windows.Forms.TextBox()
        Me.TextBox123 = New System.Windows.Forms.TextBox()
        Me.TextBox124 = New System.Windows.Forms.TextBox()
        Me.Label52 = New System.Windows.Forms.Label()
        Me.TextBox119 = New System.Windows.Forms.TextBox()
        Me.TextBox120 = New System.Windows.Forms.TextBox()
        Me.TextBox121 = New System.Windows.Forms.TextBox()
        Me.TextBox110 = New System.Windows.Forms.TextBox()
        Me.TextBox114 = New System.Windows.Forms.TextBox()
        Me.TextBox118 = New System.Windows.Forms.TextBox()
        Me.Label51 = New System.Windows.Forms.Label()
        Me.Label54 = New System.Windows.Forms.Label()
        Me.TextBox125 = New System.Windows.Forms.TextBox()
        Me.TextBox126 = New System.Windows.Forms.TextBox()
        Me.TextBox127 = New System.Windows.Forms.TextBox()
        Me.Label55 = New System.Windows.Forms.Label()
        Me.TextBox128 = New System.Windows.Forms.TextBox()
        Me.TextBox129 = New System.Windows.Forms.TextBox()
        Me.TextBox130 = New System.Windows.Forms.TextBox()
        Me.TextBox131 = New System.Windows.Forms.TextBox()
        Me.GroupBoxClasificacionEnvioAsuntoDatosGenerales.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox9.SuspendLayout()
        Me.GroupBoxBultosDatosRecogida.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox10.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
        Me.GroupBox13.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.GroupBox14.SuspendLayout()
        Me.GroupBox15.SuspendLayout()
        Me.GroupBox11.SuspendLayout()
        Me.GroupBox12.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(12, 15)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(31, 13)
        Me.Label26.TabIndex = 0
        Me.Label26.Text = "Porte"
        '
        'TextBox45
        '
        Me.TextBox45.Location = New System.Drawing.Point(56, 12)
        Me.TextBox45.Name = "TextBox45"
        Me.TextBox45.Size = New System.Drawing.Size(70, 20)
        Me.TextBox45.TabIndex = 1
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(136, 15)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(47, 13)
        Me.Label28.TabIndex = 2
        Me.Label28.Text = "Revisión"
        '
        'TextBox46
        '
        Me.TextBox46.Location = New System.Drawing.Point(190, 12)
        Me.TextBox46.Name = "TextBox46"
        Me.TextBox46.Size = New System.Drawing.Size(40, 20)
        Me.TextBox46.TabIndex = 3
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Location = New System.Drawing.Point(240, 15)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(27, 13)
        Me.Label37.TabIndex = 4
        Me.Label37.Text = "Ruta"
        '
        'TextBox86
        '
        Me.TextBox86.Location = New System.Drawing.Point(276, 12)
        Me.TextBox86.Name = "TextBox86"
        Me.TextBox86.Size = New System.Drawing.Size(96, 20)
        Me.TextBox86.TabIndex = 5
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.Location = New System.Drawing.Point(12, 41)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(62, 13)
        Me.Label47.TabIndex = 6
        Me.Label47.Text = "Transporte:"
        '
        'Label46
        '
        Me.Label46.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label46.Location = New System.Drawing.Point(84, 41)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(180, 17)
        Me.Label46.TabIndex = 7
        Me.Label46.Text = ""
        '
        'GroupBoxClasificacionEnvioAsuntoDatosGenerales
        '
        Me.GroupBoxClasificacionEnvioAsuntoDatosGenerales.Controls.Add(Me.RadioButtonEnvioClienteDatosGenerales)
        Me.GroupBoxClasificacionEnvioAsuntoDatosGenerales.Controls.Add(Me.RadioButtonMaterialesDatosGenerales)
        Me.GroupBoxClasificacionEnvioAsuntoDatosGenerales.Controls.Add(Me.RadioButtonCorrespondenciaAsuntoDatosGenerales)
        Me.GroupBoxClasificacionEnvioAsuntoDatosGenerales.Controls.Add(Me.RadioButtonHerramientasAsuntoDatosGenerales)
        Me.GroupBoxClasificacionEnvioAsuntoDatosGenerales.Location = New System.Drawing.Point(12, 60)
        Me.GroupBoxClasificacionEnvioAsuntoDatosGenerales.Name = "GroupBoxClasificacionEnvioAsuntoDatosGenerales"
        Me.GroupBoxClasificacionEnvioAsuntoDatosGenerales.Size = New System.Drawing.Size(360, 68)
        Me.GroupBoxClasificacionEnvioAsuntoDatosGenerales.TabIndex = 8
        Me.GroupBoxClasificacionEnvioAsuntoDatosGenerales.TabStop = False
        Me.GroupBoxClasificacionEnvioAsuntoDatosGenerales.Text = "Clasificación del envío"
        '
        'RadioButtonEnvioClienteDatosGenerales
        '
        Me.RadioButtonEnvioClienteDatosGenerales.AutoSize = True
        Me.RadioButtonEnvioClienteDatosGenerales.Location = New System.Drawing.Point(6, 19)
        Me.RadioButtonEnvioClienteDatosGenerales.Name = "RadioButtonEnvioClienteDatosGenerales"
        Me.RadioButtonEnvioClienteDatosGenerales.Size = New System.Drawing.Size(91, 17)
        Me.RadioButtonEnvioClienteDatosGenerales.TabIndex = 0
        Me.RadioButtonEnvioClienteDatosGenerales.TabStop = True
        Me.RadioButtonEnvioClienteDatosGenerales.Text = "Envío cliente"
        Me.RadioButtonEnvioClienteDatosGenerales.UseVisualStyleBackColor = True
        '
        'RadioButtonMaterialesDatosGenerales
        '
        Me.RadioButtonMaterialesDatosGenerales.AutoSize = True
        Me.RadioButtonMaterialesDatosGenerales.Location = New System.Drawing.Point(150, 19)
        Me.RadioButtonMaterialesDatosGenerales.Name = "RadioButtonMaterialesDatosGenerales"
        Me.RadioButtonMaterialesDatosGenerales.Size = New System.Drawing.Size(76, 17)
        Me.RadioButtonMaterialesDatosGenerales.TabIndex = 1
        Me.RadioButtonMaterialesDatosGenerales.TabStop = True
        Me.RadioButtonMaterialesDatosGenerales.Text = "Materiales"
        Me.RadioButtonMaterialesDatosGenerales.UseVisualStyleBackColor = True
        '
        'RadioButtonCorrespondenciaAsuntoDatosGenerales
        '
        Me.RadioButtonCorrespondenciaAsuntoDatosGenerales.AutoSize = True
        Me.RadioButtonCorrespondenciaAsuntoDatosGenerales.Location = New System.Drawing.Point(6, 42)
        Me.RadioButtonCorrespondenciaAsuntoDatosGenerales.Name = "RadioButtonCorrespondenciaAsuntoDatosGenerales"
        Me.RadioButtonCorrespondenciaAsuntoDatosGenerales.Size = New System.Drawing.Size(106, 17)
        Me.RadioButtonCorrespondenciaAsuntoDatosGenerales.TabIndex = 2
        Me.RadioButtonCorrespondenciaAsuntoDatosGenerales.TabStop = True
        Me.RadioButtonCorrespondenciaAsuntoDatosGenerales.Text = "Correspondencia"
        Me.RadioButtonCorrespondenciaAsuntoDatosGenerales.UseVisualStyleBackColor = True
        '
        'RadioButtonHerramientasAsuntoDatosGenerales
        '
        Me.RadioButtonHerramientasAsuntoDatosGenerales.AutoSize = True
        Me.RadioButtonHerramientasAsuntoDatosGenerales.Location = New System.Drawing.Point(150, 42)
        Me.RadioButtonHerramientasAsuntoDatosGenerales.Name = "RadioButtonHerramientasAsuntoDatosGenerales"
        Me.RadioButtonHerramientasAsuntoDatosGenerales.Size = New System.Drawing.Size(89, 17)
        Me.RadioButtonHerramientasAsuntoDatosGenerales.TabIndex = 3
        Me.RadioButtonHerramientasAsuntoDatosGenerales.TabStop = True
        Me.RadioButtonHerramientasAsuntoDatosGenerales.Text = "Herramientas"
        Me.RadioButtonHerramientasAsuntoDatosGenerales.UseVisualStyleBackColor = True
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(12, 139)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(36, 13)
        Me.Label24.TabIndex = 9
        Me.Label24.Text = "Origen"
        '
        'ComboBox1
        '
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.Location = New System.Drawing.Point(130, 136)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(242, 21)
        Me.ComboBox1.TabIndex = 10
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(12, 166)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(42, 13)
        Me.Label25.TabIndex = 11
        Me.Label25.Text = "Destino"
        '
        'ComboBox2
        '
        Me.ComboBox2.FormattingEnabled = True
        Me.ComboBox2.Location = New System.Drawing.Point(130, 163)
        Me.ComboBox2.Name = "ComboBox2"
        Me.ComboBox2.Size = New System.Drawing.Size(242, 21)
        Me.ComboBox2.TabIndex = 12
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Location = New System.Drawing.Point(12, 193)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(109, 13)
        Me.Label38.TabIndex = 13
        Me.Label38.Text = "Persona de contacto"
        '
        'ComboBox3
        '
        Me.ComboBox3.FormattingEnabled = True
        Me.ComboBox3.Location = New System.Drawing.Point(130, 190)
        Me.ComboBox3.Name = "ComboBox3"
        Me.ComboBox3.Size = New System.Drawing.Size(242, 21)
        Me.ComboBox3.TabIndex = 14
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.Location = New System.Drawing.Point(12, 220)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(85, 13)
        Me.Label45.TabIndex = 15
        Me.Label45.Text = "Fecha de envío"
        '
        'DateTimePicker1
        '
        Me.DateTimePicker1.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.DateTimePicker1.Location = New System.Drawing.Point(130, 217)
        Me.DateTimePicker1.Name = "DateTimePicker1"
        Me.DateTimePicker1.Size = New System.Drawing.Size(100, 20)
        Me.DateTimePicker1.TabIndex = 16
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Location = New System.Drawing.Point(240, 220)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(23, 13)
        Me.Label35.TabIndex = 17
        Me.Label35.Text = "Día"
        '
        'TextBox81
        '
        Me.TextBox81.Location = New System.Drawing.Point(272, 217)
        Me.TextBox81.Name = "TextBox81"
        Me.TextBox81.Size = New System.Drawing.Size(100, 20)
        Me.TextBox81.TabIndex = 18
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.GroupBox9)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 245)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(360, 260)
        Me.GroupBox1.TabIndex = 19
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Reparto del coste por asunto"
        '
        'GroupBox9
        '
        Me.GroupBox9.Controls.Add(Me.LabelAsuntoDatosGenerales)
        Me.GroupBox9.Controls.Add(Me.ComboBoxAsuntoDatosGenerales)
        Me.GroupBox9.Controls.Add(Me.Label2)
        Me.GroupBox9.Controls.Add(Me.TextBox2)
        Me.GroupBox9.Controls.Add(Me.Button3)
        Me.GroupBox9.Location = New System.Drawing.Point(6, 20)
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.Size = New System.Drawing.Size(333, 40)
        Me.GroupBox9.TabIndex = 0
        Me.GroupBox9.TabStop = False
        Me.GroupBox9.Text = ""
        '
        'LabelAsuntoDatosGenerales
        '
        Me.LabelAsuntoDatosGenerales.AutoSize = True
        Me.LabelAsuntoDatosGenerales.Location = New System.Drawing.Point(5, 18)
        Me.LabelAsuntoDatosGenerales.Name = "LabelAsuntoDatosGenerales"
        Me.LabelAsuntoDatosGenerales.Size = New System.Drawing.Size(39, 13)
        Me.LabelAsuntoDatosGenerales.TabIndex = 0
        Me.LabelAsuntoDatosGenerales.Text = "Asunto"
        '
        'ComboBoxAsuntoDatosGenerales
        '
        Me.ComboBoxAsuntoDatosGenerales.FormattingEnabled = True
        Me.ComboBoxAsuntoDatosGenerales.Location = New System.Drawing.Point(49, 13)
        Me.ComboBoxAsuntoDatosGenerales.Name = "ComboBoxAsuntoDatosGenerales"
        Me.ComboBoxAsuntoDatosGenerales.Size = New System.Drawing.Size(100, 21)
        Me.ComboBoxAsuntoDatosGenerales.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(158, 18)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(58, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Porcentaje"
        '
        'TextBox2
        '
        Me.TextBox2.Location = New System.Drawing.Point(219, 13)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(47, 20)
        Me.TextBox2.TabIndex = 3
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(272, 13)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(28, 22)
        Me.Button3.TabIndex = 4
        Me.Button3.Text = "+"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'GroupBoxBultosDatosRecogida
        '
        Me.GroupBoxBultosDatosRecogida.Controls.Add(Me.RadioButtonPaletBultos)
        Me.GroupBoxBultosDatosRecogida.Controls.Add(Me.RadioButtonCajaBultos)
        Me.GroupBoxBultosDatosRecogida.Controls.Add(Me.RadioButtonPaqueteBultos)
        Me.GroupBoxBultosDatosRecogida.Controls.Add(Me.RadioButtonSobreBultos)
        Me.GroupBoxBultosDatosRecogida.Controls.Add(Me.RadioButtonOtroBultos)
        Me.GroupBoxBultosDatosRecogida.Controls.Add(Me.TextBox7)
        Me.GroupBoxBultosDatosRecogida.Controls.Add(Me.LabelLargoBultos)
        Me.GroupBoxBultosDatosRecogida.Controls.Add(Me.TextBox4)
        Me.GroupBoxBultosDatosRecogida.Controls.Add(Me.LabelAltoBultos)
        Me.GroupBoxBultosDatosRecogida.Controls.Add(Me.TextBox5)
        Me.GroupBoxBultosDatosRecogida.Controls.Add(Me.LabelAnchoBultos)
        Me.GroupBoxBultosDatosRecogida.Controls.Add(Me.TextBox6)
        Me.GroupBoxBultosDatosRecogida.Controls.Add(Me.LabelPesoBultos)
        Me.GroupBoxBultosDatosRecogida.Controls.Add(Me.TextBox8)
        Me.GroupBoxBultosDatosRecogida.Controls.Add(Me.LabelCantidadBultos)
        Me.GroupBoxBultosDatosRecogida.Controls.Add(Me.TextBox3)
        Me.GroupBoxBultosDatosRecogida.Location = New System.Drawing.Point(12, 513)
        Me.GroupBoxBultosDatosRecogida.Name = "GroupBoxBultosDatosRecogida"
        Me.GroupBoxBultosDatosRecogida.Size = New System.Drawing.Size(360, 155)
        Me.GroupBoxBultosDatosRecogida.TabIndex = 20
        Me.GroupBoxBultosDatosRecogida.TabStop = False
        Me.GroupBoxBultosDatosRecogida.Text = "Datos del bulto"
        '
        'RadioButtonPaletBultos
        '
        Me.RadioButtonPaletBultos.AutoSize = True
        Me.RadioButtonPaletBultos.Location = New System.Drawing.Point(10, 19)
        Me.RadioButtonPaletBultos.Name = "RadioButtonPaletBultos"
        Me.RadioButtonPaletBultos.Size = New System.Drawing.Size(48, 17)
        Me.RadioButtonPaletBultos.TabIndex = 0
        Me.RadioButtonPaletBultos.TabStop = True
        Me.RadioButtonPaletBultos.Text = "Palet"
        Me.RadioButtonPaletBultos.UseVisualStyleBackColor = True
        '
        'RadioButtonCajaBultos
        '
        Me.RadioButtonCajaBultos.AutoSize = True
        Me.RadioButtonCajaBultos.Checked = True
        Me.RadioButtonCajaBultos.Location = New System.Drawing.Point(80, 19)
        Me.RadioButtonCajaBultos.Name = "RadioButtonCajaBultos"
        Me.RadioButtonCajaBultos.Size = New System.Drawing.Size(44, 17)
        Me.RadioButtonCajaBultos.TabIndex = 1
        Me.RadioButtonCajaBultos.TabStop = True
        Me.RadioButtonCajaBultos.Text = "Caja"
        Me.RadioButtonCajaBultos.UseVisualStyleBackColor = True
        '
        'RadioButtonPaqueteBultos
        '
        Me.RadioButtonPaqueteBultos.AutoSize = True
        Me.RadioButtonPaqueteBultos.Location = New System.Drawing.Point(150, 19)
        Me.RadioButtonPaqueteBultos.Name = "RadioButtonPaqueteBultos"
        Me.RadioButtonPaqueteBultos.Size = New System.Drawing.Size(63, 17)
        Me.RadioButtonPaqueteBultos.TabIndex = 2
        Me.RadioButtonPaqueteBultos.TabStop = True
        Me.RadioButtonPaqueteBultos.Text = "Paquete"
        Me.RadioButtonPaqueteBultos.UseVisualStyleBackColor = True
        '
        'RadioButtonSobreBultos
        '
        Me.RadioButtonSobreBultos.AutoSize = True
        Me.RadioButtonSobreBultos.Location = New System.Drawing.Point(230, 19)
        Me.RadioButtonSobreBultos.Name = "RadioButtonSobreBultos"
        Me.RadioButtonSobreBultos.Size = New System.Drawing.Size(51, 17)
        Me.RadioButtonSobreBultos.TabIndex = 3
        Me.RadioButtonSobreBultos.TabStop = True
        Me.RadioButtonSobreBultos.Text = "Sobre"
        Me.RadioButtonSobreBultos.UseVisualStyleBackColor = True
        '
        'RadioButtonOtroBultos
        '
        Me.RadioButtonOtroBultos.AutoSize = True
        Me.RadioButtonOtroBultos.Location = New System.Drawing.Point(10, 44)
        Me.RadioButtonOtroBultos.Name = "RadioButtonOtroBultos"
        Me.RadioButtonOtroBultos.Size = New System.Drawing.Size(43, 17)
        Me.RadioButtonOtroBultos.TabIndex = 4
        Me.RadioButtonOtroBultos.TabStop = True
        Me.RadioButtonOtroBultos.Text = "Otro"
        Me.RadioButtonOtroBultos.UseVisualStyleBackColor = True
        '
        'TextBox7
        '
        Me.TextBox7.Location = New System.Drawing.Point(80, 42)
        Me.TextBox7.Name = "TextBox7"
        Me.TextBox7.Size = New System.Drawing.Size(270, 20)
        Me.TextBox7.TabIndex = 5
        '
        'LabelLargoBultos
        '
        Me.LabelLargoBultos.AutoSize = True
        Me.LabelLargoBultos.Location = New System.Drawing.Point(10, 75)
        Me.LabelLargoBultos.Name = "LabelLargoBultos"
        Me.LabelLargoBultos.Size = New System.Drawing.Size(63, 13)
        Me.LabelLargoBultos.TabIndex = 6
        Me.LabelLargoBultos.Text = "Largo (mm)"
        '
        'TextBox4
        '
        Me.TextBox4.Location = New System.Drawing.Point(90, 72)
        Me.TextBox4.Name = "TextBox4"
        Me.TextBox4.Size = New System.Drawing.Size(80, 20)
        Me.TextBox4.TabIndex = 7
        '
        'LabelAltoBultos
        '
        Me.LabelAltoBultos.AutoSize = True
        Me.LabelAltoBultos.Location = New System.Drawing.Point(185, 75)
        Me.LabelAltoBultos.Name = "LabelAltoBultos"
        Me.LabelAltoBultos.Size = New System.Drawing.Size(54, 13)
        Me.LabelAltoBultos.TabIndex = 8
        Me.LabelAltoBultos.Text = "Alto (mm)"
        '
        'TextBox5
        '
        Me.TextBox5.Location = New System.Drawing.Point(265, 72)
        Me.TextBox5.Name = "TextBox5"
        Me.TextBox5.Size = New System.Drawing.Size(85, 20)
        Me.TextBox5.TabIndex = 9
        '
        'LabelAnchoBultos
        '
        Me.LabelAnchoBultos.AutoSize = True
        Me.LabelAnchoBultos.Location = New System.Drawing.Point(10, 101)
        Me.LabelAnchoBultos.Name = "LabelAnchoBultos"
        Me.LabelAnchoBultos.Size = New System.Drawing.Size(65, 13)
        Me.LabelAnchoBultos.TabIndex = 10
        Me.LabelAnchoBultos.Text = "Ancho (mm)"
        '
        'TextBox6
        '
        Me.TextBox6.Location = New System.Drawing.Point(90, 98)
        Me.TextBox6.Name = "TextBox6"
        Me.TextBox6.Size = New System.Drawing.Size(80, 20)
        Me.TextBox6.TabIndex = 11
        '
        'LabelPesoBultos
        '
        Me.LabelPesoBultos.AutoSize = True
        Me.LabelPesoBultos.Location = New System.Drawing.Point(185, 101)
        Me.LabelPesoBultos.Name = "LabelPesoBultos"
        Me.LabelPesoBultos.Size = New System.Drawing.Size(53, 13)
        Me.LabelPesoBultos.TabIndex = 12
        Me.LabelPesoBultos.Text = "Peso (kg)"
        '
        'TextBox8
        '
        Me.TextBox8.Location = New System.Drawing.Point(265, 98)
        Me.TextBox8.Name = "TextBox8"
        Me.TextBox8.Size = New System.Drawing.Size(85, 20)
        Me.TextBox8.TabIndex = 13
        '
        'LabelCantidadBultos
        '
        Me.LabelCantidadBultos.AutoSize = True
        Me.LabelCantidadBultos.Location = New System.Drawing.Point(10, 127)
        Me.LabelCantidadBultos.Name = "LabelCantidadBultos"
        Me.LabelCantidadBultos.Size = New System.Drawing.Size(48, 13)
        Me.LabelCantidadBultos.TabIndex = 14
        Me.LabelCantidadBultos.Text = "Cantidad"
        '
        'TextBox3
        '
        Me.TextBox3.Location = New System.Drawing.Point(90, 124)
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.Size = New System.Drawing.Size(80, 20)
        Me.TextBox3.TabIndex = 15
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(12, 679)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(98, 13)
        Me.Label4.TabIndex = 21
        Me.Label4.Text = "Dimensiones (mm)"
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(124, 676)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(58, 20)
        Me.TextBox1.TabIndex = 22
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(190, 679)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(74, 13)
        Me.Label3.TabIndex = 23
        Me.Label3.Text = "Volumen (m³)"
        '
        'TextBox10
        '
        Me.TextBox10.Location = New System.Drawing.Point(272, 676)
        Me.TextBox10.Name = "TextBox10"
        Me.TextBox10.Size = New System.Drawing.Size(100, 20)
        Me.TextBox10.TabIndex = 24
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 705)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(89, 13)
        Me.Label1.TabIndex = 25
        Me.Label1.Text = "Medios de carga"
        '
        'TextBox9
        '
        Me.TextBox9.Location = New System.Drawing.Point(130, 702)
        Me.TextBox9.Name = "TextBox9"
        Me.TextBox9.Size = New System.Drawing.Size(242, 20)
        Me.TextBox9.TabIndex = 26
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(12, 731)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(107, 13)
        Me.Label17.TabIndex = 27
        Me.Label17.Text = "Medios de descarga"
        '
        'TextBox25
        '
        Me.TextBox25.Location = New System.Drawing.Point(130, 728)
        Me.TextBox25.Name = "TextBox25"
        Me.TextBox25.Size = New System.Drawing.Size(242, 20)
        Me.TextBox25.TabIndex = 28
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.Location = New System.Drawing.Point(12, 755)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(99, 17)
        Me.CheckBox1.TabIndex = 29
        Me.CheckBox1.Text = "Documentación"
        Me.CheckBox1.UseVisualStyleBackColor = True
        '
        'CheckBox5
        '
        Me.CheckBox5.AutoSize = True
        Me.CheckBox5.Location = New System.Drawing.Point(130, 755)
        Me.CheckBox5.Name = "CheckBox5"
        Me.CheckBox5.Size = New System.Drawing.Size(45, 17)
        Me.CheckBox5.TabIndex = 30
        Me.CheckBox5.Text = "BEE"
        Me.CheckBox5.UseVisualStyleBackColor = True
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.RadioButton3)
        Me.GroupBox4.Controls.Add(Me.RadioButton4)
        Me.GroupBox4.Location = New System.Drawing.Point(384, 12)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(104, 45)
        Me.GroupBox4.TabIndex = 31
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Apilable"
        '
        'RadioButton3
        '
        Me.RadioButton3.AutoSize = True
        Me.RadioButton3.Checked = True
        Me.RadioButton3.Location = New System.Drawing.Point(6, 19)
        Me.RadioButton3.Name = "RadioButton3"
        Me.RadioButton3.Size = New System.Drawing.Size(35, 17)
        Me.RadioButton3.TabIndex = 0
        Me.RadioButton3.TabStop = True
        Me.RadioButton3.Text = "Sí"
        Me.RadioButton3.UseVisualStyleBackColor = True
        '
        'RadioButton4
        '
        Me.RadioButton4.AutoSize = True
        Me.RadioButton4.Location = New System.Drawing.Point(55, 19)
        Me.RadioButton4.Name = "RadioButton4"
        Me.RadioButton4.Size = New System.Drawing.Size(35, 17)
        Me.RadioButton4.TabIndex = 1
        Me.RadioButton4.TabStop = True
        Me.RadioButton4.Text = "No"
        Me.RadioButton4.UseVisualStyleBackColor = True
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.RadioButton5)
        Me.GroupBox5.Controls.Add(Me.RadioButton6)
        Me.GroupBox5.Location = New System.Drawing.Point(496, 12)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(104, 45)
        Me.GroupBox5.TabIndex = 32
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Frágil"
        '
        'RadioButton5
        '
        Me.RadioButton5.AutoSize = True
        Me.RadioButton5.Location = New System.Drawing.Point(6, 19)
        Me.RadioButton5.Name = "RadioButton5"
        Me.RadioButton5.Size = New System.Drawing.Size(35, 17)
        Me.RadioButton5.TabIndex = 0
        Me.RadioButton5.TabStop = True
        Me.RadioButton5.Text = "Sí"
        Me.RadioButton5.UseVisualStyleBackColor = True
        '
        'RadioButton6
        '
        Me.RadioButton6.AutoSize = True
        Me.RadioButton6.Checked = True
        Me.RadioButton6.Location = New System.Drawing.Point(55, 19)
        Me.RadioButton6.Name = "RadioButton6"
        Me.RadioButton6.Size = New System.Drawing.Size(35, 17)
        Me.RadioButton6.TabIndex = 1
        Me.RadioButton6.TabStop = True
        Me.RadioButton6.Text = "No"
        Me.RadioButton6.UseVisualStyleBackColor = True
        '
        'GroupBox10
        '
        Me.GroupBox10.Controls.Add(Me.RadioButton14)
        Me.GroupBox10.Controls.Add(Me.RadioButton15)
        Me.GroupBox10.Location = New System.Drawing.Point(384, 63)
        Me.GroupBox10.Name = "GroupBox10"
        Me.GroupBox10.Size = New System.Drawing.Size(216, 45)
        Me.GroupBox10.TabIndex = 33
        Me.GroupBox10.TabStop = False
        Me.GroupBox10.Text = "Aéreo/Marítimo"
        '
        'RadioButton14
        '
        Me.RadioButton14.AutoSize = True
        Me.RadioButton14.Location = New System.Drawing.Point(6, 19)
        Me.RadioButton14.Name = "RadioButton14"
        Me.RadioButton14.Size = New System.Drawing.Size(51, 17)
        Me.RadioButton14.TabIndex = 0
        Me.RadioButton14.TabStop = True
        Me.RadioButton14.Text = "Aéreo"
        Me.RadioButton14.UseVisualStyleBackColor = True
        '
        'RadioButton15
        '
        Me.RadioButton15.AutoSize = True
        Me.RadioButton15.Location = New System.Drawing.Point(105, 19)
        Me.RadioButton15.Name = "RadioButton15"
        Me.RadioButton15.Size = New System.Drawing.Size(70, 17)
        Me.RadioButton15.TabIndex = 1
        Me.RadioButton15.TabStop = True
        Me.RadioButton15.Text = "Marítimo"
        Me.RadioButton15.UseVisualStyleBackColor = True
        '
        'GroupBox8
        '
        Me.GroupBox8.Controls.Add(Me.RadioButton1)
        Me.GroupBox8.Controls.Add(Me.RadioButton2)
        Me.GroupBox8.Controls.Add(Me.RadioButton7)
        Me.GroupBox8.Controls.Add(Me.RadioButton8)
        Me.GroupBox8.Controls.Add(Me.CheckBox3)
        Me.GroupBox8.Controls.Add(Me.CheckBox4)
        Me.GroupBox8.Enabled = False
        Me.GroupBox8.Location = New System.Drawing.Point(384, 114)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(216, 116)
        Me.GroupBox8.TabIndex = 34
        Me.GroupBox8.TabStop = False
        Me.GroupBox8.Text = "Contenedor"
        '
        'RadioButton1
        '
        Me.RadioButton1.AutoSize = True
        Me.RadioButton1.Location = New System.Drawing.Point(6, 19)
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.Size = New System.Drawing.Size(36, 17)
        Me.RadioButton1.TabIndex = 0
        Me.RadioButton1.TabStop = True
        Me.RadioButton1.Text = "20 pies"
        Me.RadioButton1.UseVisualStyleBackColor = True
        '
        'RadioButton2
        '
        Me.RadioButton2.AutoSize = True
        Me.RadioButton2.Location = New System.Drawing.Point(105, 19)
        Me.RadioButton2.Name = "RadioButton2"
        Me.RadioButton2.Size = New System.Drawing.Size(36, 17)
        Me.RadioButton2.TabIndex = 1
        Me.RadioButton2.TabStop = True
        Me.RadioButton2.Text = "40 pies"
        Me.RadioButton2.UseVisualStyleBackColor = True
        '
        'RadioButton7
        '
        Me.RadioButton7.AutoSize = True
        Me.RadioButton7.Location = New System.Drawing.Point(6, 42)
        Me.RadioButton7.Name = "RadioButton7"
        Me.RadioButton7.Size = New System.Drawing.Size(56, 17)
        Me.RadioButton7.TabIndex = 2
        Me.RadioButton7.TabStop = True
        Me.RadioButton7.Text = "40 pies HC"
        Me.RadioButton7.UseVisualStyleBackColor = True
        '
        'RadioButton8
        '
        Me.RadioButton8.AutoSize = True
        Me.RadioButton8.Location = New System.Drawing.Point(105, 42)
        Me.RadioButton8.Name = "RadioButton8"
        Me.RadioButton8.Size = New System.Drawing.Size(67, 17)
        Me.RadioButton8.TabIndex = 3
        Me.RadioButton8.TabStop = True
        Me.RadioButton8.Text = "Open top"
        Me.RadioButton8.UseVisualStyleBackColor = True
        '
        'CheckBox3
        '
        Me.CheckBox3.AutoSize = True
        Me.CheckBox3.Enabled = False
        Me.CheckBox3.Location = New System.Drawing.Point(6, 67)
        Me.CheckBox3.Name = "CheckBox3"
        Me.CheckBox3.Size = New System.Drawing.Size(103, 17)
        Me.CheckBox3.TabIndex = 4
        Me.CheckBox3.Text = "No paletizado A"
        Me.CheckBox3.UseVisualStyleBackColor = True
        '
        'CheckBox4
        '
        Me.CheckBox4.AutoSize = True
        Me.CheckBox4.Enabled = False
        Me.CheckBox4.Location = New System.Drawing.Point(6, 90)
        Me.CheckBox4.Name = "CheckBox4"
        Me.CheckBox4.Size = New System.Drawing.Size(103, 17)
        Me.CheckBox4.TabIndex = 5
        Me.CheckBox4.Text = "No paletizado B"
        Me.CheckBox4.UseVisualStyleBackColor = True
        '
        'CheckBox2
        '
        Me.CheckBox2.AutoSize = True
        Me.CheckBox2.Enabled = False
        Me.CheckBox2.Location = New System.Drawing.Point(384, 240)
        Me.CheckBox2.Name = "CheckBox2"
        Me.CheckBox2.Size = New System.Drawing.Size(114, 17)
        Me.CheckBox2.TabIndex = 35
        Me.CheckBox2.Text = "Contenedor propio"
        Me.CheckBox2.UseVisualStyleBackColor = True
        '
        'TextBox106
        '
        Me.TextBox106.Enabled = False
        Me.TextBox106.Location = New System.Drawing.Point(526, 238)
        Me.TextBox106.Name = "TextBox106"
        Me.TextBox106.Size = New System.Drawing.Size(74, 20)
        Me.TextBox106.TabIndex = 36
        '
        'GroupBox13
        '
        Me.GroupBox13.Controls.Add(Me.Button9)
        Me.GroupBox13.Controls.Add(Me.Button10)
        Me.GroupBox13.Controls.Add(Me.Button11)
        Me.GroupBox13.Controls.Add(Me.Button12)
        Me.GroupBox13.Controls.Add(Me.Button13)
        Me.GroupBox13.Controls.Add(Me.Button14)
        Me.GroupBox13.Controls.Add(Me.Button15)
        Me.GroupBox13.Location = New System.Drawing.Point(384, 266)
        Me.GroupBox13.Name = "GroupBox13"
        Me.GroupBox13.Size = New System.Drawing.Size(216, 212)
        Me.GroupBox13.TabIndex = 37
        Me.GroupBox13.TabStop = False
        Me.GroupBox13.Text = "Bultos rápidos"
        '
        'Button9
        '
        Me.Button9.Location = New System.Drawing.Point(8, 19)
        Me.Button9.Name = "Button9"
        Me.Button9.Size = New System.Drawing.Size(200, 23)
        Me.Button9.TabIndex = 0
        Me.Button9.Text = "Sobre"
        Me.Button9.UseVisualStyleBackColor = True
        '
        'Button10
        '
        Me.Button10.Location = New System.Drawing.Point(8, 46)
        Me.Button10.Name = "Button10"
        Me.Button10.Size = New System.Drawing.Size(200, 23)
        Me.Button10.TabIndex = 1
        Me.Button10.Text = "Palet"
        Me.Button10.UseVisualStyleBackColor = True
        '
        'Button11
        '
        Me.Button11.Location = New System.Drawing.Point(8, 73)
        Me.Button11.Name = "Button11"
        Me.Button11.Size = New System.Drawing.Size(200, 23)
        Me.Button11.TabIndex = 2
        Me.Button11.Text = "Paquete a Marítimo"
        Me.Button11.UseVisualStyleBackColor = True
        '
        'Button12
        '
        Me.Button12.Location = New System.Drawing.Point(8, 100)
        Me.Button12.Name = "Button12"
        Me.Button12.Size = New System.Drawing.Size(200, 23)
        Me.Button12.TabIndex = 3
        Me.Button12.Text = "Carga Camión"
        Me.Button12.UseVisualStyleBackColor = True
        '
        'Button13
        '
        Me.Button13.Location = New System.Drawing.Point(8, 127)
        Me.Button13.Name = "Button13"
        Me.Button13.Size = New System.Drawing.Size(200, 23)
        Me.Button13.TabIndex = 4
        Me.Button13.Text = "Carga Camión 2"
        Me.Button13.UseVisualStyleBackColor = True
        '
        'Button14
        '
        Me.Button14.Location = New System.Drawing.Point(8, 154)
        Me.Button14.Name = "Button14"
        Me.Button14.Size = New System.Drawing.Size(200, 23)
        Me.Button14.TabIndex = 5
        Me.Button14.Text = "Palet a Marítimo"
        Me.Button14.UseVisualStyleBackColor = True
        '
        'Button15
        '
        Me.Button15.Location = New System.Drawing.Point(8, 181)
        Me.Button15.Name = "Button15"
        Me.Button15.Size = New System.Drawing.Size(200, 23)
        Me.Button15.TabIndex = 6
        Me.Button15.Text = "Contenedor + Bultos"
        Me.Button15.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(384, 486)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(104, 23)
        Me.Button1.TabIndex = 38
        Me.Button1.Text = "Añadir bulto"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Button5
        '
        Me.Button5.Location = New System.Drawing.Point(496, 486)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(104, 23)
        Me.Button5.TabIndex = 39
        Me.Button5.Text = "Borrar bultos"
        Me.Button5.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Enabled = False
        Me.Button2.Location = New System.Drawing.Point(384, 515)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(216, 23)
        Me.Button2.TabIndex = 40
        Me.Button2.Text = "Quitar aéreo/marítimo"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Button16
        '
        Me.Button16.Location = New System.Drawing.Point(384, 544)
        Me.Button16.Name = "Button16"
        Me.Button16.Size = New System.Drawing.Size(216, 23)
        Me.Button16.TabIndex = 41
        Me.Button16.Text = "Añadir a lista de espera"
        Me.Button16.UseVisualStyleBackColor = True
        '
        'Button4
        '
        Me.Button4.Location = New System.Drawing.Point(384, 573)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(104, 23)
        Me.Button4.TabIndex = 42
        Me.Button4.Text = "Solicitar"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'Button8
        '
        Me.Button8.Location = New System.Drawing.Point(496, 573)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(104, 23)
        Me.Button8.TabIndex = 43
        Me.Button8.Text = "Grabar costes"
        Me.Button8.UseVisualStyleBackColor = True
        '
        'Button6
        '
        Me.Button6.Location = New System.Drawing.Point(384, 602)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(104, 23)
        Me.Button6.TabIndex = 44
        Me.Button6.Text = "Button6"
        Me.Button6.UseVisualStyleBackColor = True
        Me.Button6.Visible = False
        '
        'Button7
        '
        Me.Button7.Location = New System.Drawing.Point(496, 602)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(104, 23)
        Me.Button7.TabIndex = 45
        Me.Button7.Text = "Button7"
        Me.Button7.UseVisualStyleBackColor = True
        Me.Button7.Visible = False
        '
        'ListBox1
        '
        Me.ListBox1.FormattingEnabled = True
        Me.ListBox1.Location = New System.Drawing.Point(384, 631)
        Me.ListBox1.Name = "ListBox1"
        Me.ListBox1.SelectionMode = System.Windows.Forms.SelectionMode.MultiExtended
        Me.ListBox1.Size = New System.Drawing.Size(216, 108)
        Me.ListBox1.TabIndex = 46
        '
        'ButtonAñadir
        '
        Me.ButtonAñadir.Location = New System.Drawing.Point(384, 745)
        Me.ButtonAñadir.Name = "ButtonAñadir"
        Me.ButtonAñadir.Size = New System.Drawing.Size(70, 23)
        Me.ButtonAñadir.TabIndex = 47
        Me.ButtonAñadir.Text = "Añadir"
        Me.ButtonAñadir.UseVisualStyleBackColor = True
        '
        'ButtonQuitar
        '
        Me.ButtonQuitar.Location = New System.Drawing.Point(457, 745)
        Me.ButtonQuitar.Name = "ButtonQuitar"
        Me.ButtonQuitar.Size = New System.Drawing.Size(70, 23)
        Me.ButtonQuitar.TabIndex = 48
        Me.ButtonQuitar.Text = "Quitar"
        Me.ButtonQuitar.UseVisualStyleBackColor = True
        '
        'ButtonSubir
        '
        Me.ButtonSubir.Location = New System.Drawing.Point(530, 745)
        Me.ButtonSubir.Name = "ButtonSubir"
        Me.ButtonSubir.Size = New System.Drawing.Size(70, 23)
        Me.ButtonSubir.TabIndex = 49
        Me.ButtonSubir.Text = "Subir"
        Me.ButtonSubir.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label5)
        Me.GroupBox2.Controls.Add(Me.Label6)
        Me.GroupBox2.Controls.Add(Me.Label7)
        Me.GroupBox2.Controls.Add(Me.Label8)
        Me.GroupBox2.Controls.Add(Me.Label9)
        Me.GroupBox2.Controls.Add(Me.Label10)
        Me.GroupBox2.Controls.Add(Me.Label55)
        Me.GroupBox2.Controls.Add(Me.GroupBox3)
        Me.GroupBox2.Controls.Add(Me.GroupBox6)
        Me.GroupBox2.Controls.Add(Me.GroupBox14)
        Me.GroupBox2.Controls.Add(Me.GroupBox15)
        Me.GroupBox2.Location = New System.Drawing.Point(612, 12)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(660, 690)
        Me.GroupBox2.TabIndex = 50
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Costes por agencia y servicio"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(113, 16)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(30, 13)
        Me.Label5.TabIndex = 0
        Me.Label5.Text = "08:30"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(188, 16)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(30, 13)
        Me.Label6.TabIndex = 1
        Me.Label6.Text = "10:00"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(263, 16)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(30, 13)
        Me.Label7.TabIndex = 2
        Me.Label7.Text = "12:00"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(338, 16)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(30, 13)
        Me.Label8.TabIndex = 3
        Me.Label8.Text = "13:30"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(413, 16)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(30, 13)
        Me.Label9.TabIndex = 4
        Me.Label9.Text = "14:00"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(488, 16)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(30, 13)
        Me.Label10.TabIndex = 5
        Me.Label10.Text = "19:00"
        '
        'Label55
        '
        Me.Label55.AutoSize = True
        Me.Label55.Location = New System.Drawing.Point(563, 16)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(88, 13)
        Me.Label55.TabIndex = 6
        Me.Label55.Text = "19:00 E_Concert"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.Label11)
        Me.GroupBox3.Controls.Add(Me.TextBox11)
        Me.GroupBox3.Controls.Add(Me.TextBox12)
        Me.GroupBox3.Controls.Add(Me.TextBox13)
        Me.GroupBox3.Controls.Add(Me.TextBox14)
        Me.GroupBox3.Controls.Add(Me.TextBox15)
        Me.GroupBox3.Controls.Add(Me.Label12)
        Me.GroupBox3.Controls.Add(Me.TextBox20)
        Me.GroupBox3.Controls.Add(Me.TextBox19)
        Me.GroupBox3.Controls.Add(Me.TextBox18)
        Me.GroupBox3.Controls.Add(Me.TextBox17)
        Me.GroupBox3.Controls.Add(Me.TextBox16)
        Me.GroupBox3.Controls.Add(Me.Label13)
        Me.GroupBox3.Controls.Add(Me.TextBox26)
        Me.GroupBox3.Controls.Add(Me.TextBox24)
        Me.GroupBox3.Controls.Add(Me.TextBox23)
        Me.GroupBox3.Controls.Add(Me.TextBox22)
        Me.GroupBox3.Controls.Add(Me.TextBox21)
        Me.GroupBox3.Controls.Add(Me.Label14)
        Me.GroupBox3.Controls.Add(Me.TextBox31)
        Me.GroupBox3.Controls.Add(Me.TextBox30)
        Me.GroupBox3.Controls.Add(Me.TextBox29)
        Me.GroupBox3.Controls.Add(Me.TextBox28)
        Me.GroupBox3.Controls.Add(Me.TextBox27)
        Me.GroupBox3.Controls.Add(Me.Label15)
        Me.GroupBox3.Controls.Add(Me.TextBox36)
        Me.GroupBox3.Controls.Add(Me.TextBox35)
        Me.GroupBox3.Controls.Add(Me.TextBox34)
        Me.GroupBox3.Controls.Add(Me.TextBox33)
        Me.GroupBox3.Controls.Add(Me.TextBox32)
        Me.GroupBox3.Controls.Add(Me.Label20)
        Me.GroupBox3.Controls.Add(Me.TextBox41)
        Me.GroupBox3.Controls.Add(Me.TextBox40)
        Me.GroupBox3.Controls.Add(Me.TextBox39)
        Me.GroupBox3.Controls.Add(Me.TextBox38)
        Me.GroupBox3.Controls.Add(Me.TextBox37)
        Me.GroupBox3.Location = New System.Drawing.Point(0, 35)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(650, 170)
        Me.GroupBox3.TabIndex = 7
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "MRW"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(6, 15)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(64, 13)
        Me.Label11.TabIndex = 0
        Me.Label11.Text = "Precio base"
        '
        'TextBox11
        '
        Me.TextBox11.Location = New System.Drawing.Point(113, 12)
        Me.TextBox11.Name = "TextBox11"
        Me.TextBox11.Size = New System.Drawing.Size(70, 20)
        Me.TextBox11.TabIndex = 1
        '
        'TextBox12
        '
        Me.TextBox12.Location = New System.Drawing.Point(188, 12)
        Me.TextBox12.Name = "TextBox12"
        Me.TextBox12.Size = New System.Drawing.Size(70, 20)
        Me.TextBox12.TabIndex = 2
        '
        'TextBox13
        '
        Me.TextBox13.Location = New System.Drawing.Point(263, 12)
        Me.TextBox13.Name = "TextBox13"
        Me.TextBox13.Size = New System.Drawing.Size(70, 20)
        Me.TextBox13.TabIndex = 3
        '
        'TextBox14
        '
        Me.TextBox14.Location = New System.Drawing.Point(413, 12)
        Me.TextBox14.Name = "TextBox14"
        Me.TextBox14.Size = New System.Drawing.Size(70, 20)
        Me.TextBox14.TabIndex = 4
        '
        'TextBox15
        '
        Me.TextBox15.Location = New System.Drawing.Point(488, 12)
        Me.TextBox15.Name = "TextBox15"
        Me.TextBox15.Size = New System.Drawing.Size(70, 20)
        Me.TextBox15.TabIndex = 5
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(6, 41)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(47, 13)
        Me.Label12.TabIndex = 6
        Me.Label12.Text = "40-60 kg"
        '
        'TextBox20
        '
        Me.TextBox20.Location = New System.Drawing.Point(113, 38)
        Me.TextBox20.Name = "TextBox20"
        Me.TextBox20.Size = New System.Drawing.Size(70, 20)
        Me.TextBox20.TabIndex = 7
        '
        'TextBox19
        '
        Me.TextBox19.Location = New System.Drawing.Point(188, 38)
        Me.TextBox19.Name = "TextBox19"
        Me.TextBox19.Size = New System.Drawing.Size(70, 20)
        Me.TextBox19.TabIndex = 8
        '
        'TextBox18
        '
        Me.TextBox18.Location = New System.Drawing.Point(263, 38)
        Me.TextBox18.Name = "TextBox18"
        Me.TextBox18.Size = New System.Drawing.Size(70, 20)
        Me.TextBox18.TabIndex = 9
        '
        'TextBox17
        '
        Me.TextBox17.Location = New System.Drawing.Point(413, 38)
        Me.TextBox17.Name = "TextBox17"
        Me.TextBox17.Size = New System.Drawing.Size(70, 20)
        Me.TextBox17.TabIndex = 10
        '
        'TextBox16
        '
        Me.TextBox16.Location = New System.Drawing.Point(488, 38)
        Me.TextBox16.Name = "TextBox16"
        Me.TextBox16.Size = New System.Drawing.Size(70, 20)
        Me.TextBox16.TabIndex = 11
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(6, 67)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(47, 13)
        Me.Label13.TabIndex = 12
        Me.Label13.Text = "60-80 kg"
        '
        'TextBox26
        '
        Me.TextBox26.Location = New System.Drawing.Point(113, 64)
        Me.TextBox26.Name = "TextBox26"
        Me.TextBox26.Size = New System.Drawing.Size(70, 20)
        Me.TextBox26.TabIndex = 13
        '
        'TextBox24
        '
        Me.TextBox24.Location = New System.Drawing.Point(188, 64)
        Me.TextBox24.Name = "TextBox24"
        Me.TextBox24.Size = New System.Drawing.Size(70, 20)
        Me.TextBox24.TabIndex = 14
        '
        'TextBox23
        '
        Me.TextBox23.Location = New System.Drawing.Point(263, 64)
        Me.TextBox23.Name = "TextBox23"
        Me.TextBox23.Size = New System.Drawing.Size(70, 20)
        Me.TextBox23.TabIndex = 15
        '
        'TextBox22
        '
        Me.TextBox22.Location = New System.Drawing.Point(413, 64)
        Me.TextBox22.Name = "TextBox22"
        Me.TextBox22.Size = New System.Drawing.Size(70, 20)
        Me.TextBox22.TabIndex = 16
        '
        'TextBox21
        '
        Me.TextBox21.Location = New System.Drawing.Point(488, 64)
        Me.TextBox21.Name = "TextBox21"
        Me.TextBox21.Size = New System.Drawing.Size(70, 20)
        Me.TextBox21.TabIndex = 17
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(6, 93)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(86, 13)
        Me.Label14.TabIndex = 18
        Me.Label14.Text = "Aéreo/Marítimo"
        '
        'TextBox31
        '
        Me.TextBox31.Enabled = False
        Me.TextBox31.Location = New System.Drawing.Point(113, 90)
        Me.TextBox31.Name = "TextBox31"
        Me.TextBox31.Size = New System.Drawing.Size(70, 20)
        Me.TextBox31.TabIndex = 19
        '
        'TextBox30
        '
        Me.TextBox30.Enabled = False
        Me.TextBox30.Location = New System.Drawing.Point(188, 90)
        Me.TextBox30.Name = "TextBox30"
        Me.TextBox30.Size = New System.Drawing.Size(70, 20)
        Me.TextBox30.TabIndex = 20
        '
        'TextBox29
        '
        Me.TextBox29.Enabled = False
        Me.TextBox29.Location = New System.Drawing.Point(263, 90)
        Me.TextBox29.Name = "TextBox29"
        Me.TextBox29.Size = New System.Drawing.Size(70, 20)
        Me.TextBox29.TabIndex = 21
        '
        'TextBox28
        '
        Me.TextBox28.Enabled = False
        Me.TextBox28.Location = New System.Drawing.Point(413, 90)
        Me.TextBox28.Name = "TextBox28"
        Me.TextBox28.Size = New System.Drawing.Size(70, 20)
        Me.TextBox28.TabIndex = 22
        '
        'TextBox27
        '
        Me.TextBox27.Enabled = False
        Me.TextBox27.Location = New System.Drawing.Point(488, 90)
        Me.TextBox27.Name = "TextBox27"
        Me.TextBox27.Size = New System.Drawing.Size(70, 20)
        Me.TextBox27.TabIndex = 23
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(6, 119)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(31, 13)
        Me.Label15.TabIndex = 24
        Me.Label15.Text = "Otros"
        '
        'TextBox36
        '
        Me.TextBox36.Location = New System.Drawing.Point(113, 116)
        Me.TextBox36.Name = "TextBox36"
        Me.TextBox36.Size = New System.Drawing.Size(70, 20)
        Me.TextBox36.TabIndex = 25
        '
        'TextBox35
        '
        Me.TextBox35.Location = New System.Drawing.Point(188, 116)
        Me.TextBox35.Name = "TextBox35"
        Me.TextBox35.Size = New System.Drawing.Size(70, 20)
        Me.TextBox35.TabIndex = 26
        '
        'TextBox34
        '
        Me.TextBox34.Location = New System.Drawing.Point(263, 116)
        Me.TextBox34.Name = "TextBox34"
        Me.TextBox34.Size = New System.Drawing.Size(70, 20)
        Me.TextBox34.TabIndex = 27
        '
        'TextBox33
        '
        Me.TextBox33.Location = New System.Drawing.Point(413, 116)
        Me.TextBox33.Name = "TextBox33"
        Me.TextBox33.Size = New System.Drawing.Size(70, 20)
        Me.TextBox33.TabIndex = 28
        '
        'TextBox32
        '
        Me.TextBox32.Location = New System.Drawing.Point(488, 116)
        Me.TextBox32.Name = "TextBox32"
        Me.TextBox32.Size = New System.Drawing.Size(70, 20)
        Me.TextBox32.TabIndex = 29
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(6, 145)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(30, 13)
        Me.Label20.TabIndex = 30
        Me.Label20.Text = "Total"
        '
        'TextBox41
        '
        Me.TextBox41.Location = New System.Drawing.Point(113, 142)
        Me.TextBox41.Name = "TextBox41"
        Me.TextBox41.Size = New System.Drawing.Size(70, 20)
        Me.TextBox41.TabIndex = 31
        '
        'TextBox40
        '
        Me.TextBox40.Location = New System.Drawing.Point(188, 142)
        Me.TextBox40.Name = "TextBox40"
        Me.TextBox40.Size = New System.Drawing.Size(70, 20)
        Me.TextBox40.TabIndex = 32
        '
        'TextBox39
        '
        Me.TextBox39.Location = New System.Drawing.Point(263, 142)
        Me.TextBox39.Name = "TextBox39"
        Me.TextBox39.Size = New System.Drawing.Size(70, 20)
        Me.TextBox39.TabIndex = 33
        '
        'TextBox38
        '
        Me.TextBox38.Location = New System.Drawing.Point(413, 142)
        Me.TextBox38.Name = "TextBox38"
        Me.TextBox38.Size = New System.Drawing.Size(70, 20)
        Me.TextBox38.TabIndex = 34
        '
        'TextBox37
        '
        Me.TextBox37.Location = New System.Drawing.Point(488, 142)
        Me.TextBox37.Name = "TextBox37"
        Me.TextBox37.Size = New System.Drawing.Size(70, 20)
        Me.TextBox37.TabIndex = 35
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.Label21)
        Me.GroupBox6.Controls.Add(Me.TextBox73)
        Me.GroupBox6.Controls.Add(Me.TextBox72)
        Me.GroupBox6.Controls.Add(Me.TextBox71)
        Me.GroupBox6.Controls.Add(Me.TextBox69)
        Me.GroupBox6.Controls.Add(Me.Label22)
        Me.GroupBox6.Controls.Add(Me.TextBox68)
        Me.GroupBox6.Controls.Add(Me.TextBox67)
        Me.GroupBox6.Controls.Add(Me.TextBox66)
        Me.GroupBox6.Controls.Add(Me.TextBox64)
        Me.GroupBox6.Controls.Add(Me.Label36)
        Me.GroupBox6.Controls.Add(Me.TextBox85)
        Me.GroupBox6.Controls.Add(Me.TextBox84)
        Me.GroupBox6.Controls.Add(Me.TextBox83)
        Me.GroupBox6.Controls.Add(Me.TextBox82)
        Me.GroupBox6.Controls.Add(Me.Label23)
        Me.GroupBox6.Controls.Add(Me.TextBox60)
        Me.GroupBox6.Controls.Add(Me.TextBox55)
        Me.GroupBox6.Controls.Add(Me.TextBox50)
        Me.GroupBox6.Controls.Add(Me.TextBox43)
        Me.GroupBox6.Controls.Add(Me.Label27)
        Me.GroupBox6.Controls.Add(Me.TextBox75)
        Me.GroupBox6.Controls.Add(Me.TextBox74)
        Me.GroupBox6.Controls.Add(Me.TextBox70)
        Me.GroupBox6.Controls.Add(Me.TextBox65)
        Me.GroupBox6.Controls.Add(Me.Label29)
        Me.GroupBox6.Controls.Add(Me.TextBox63)
        Me.GroupBox6.Controls.Add(Me.TextBox62)
        Me.GroupBox6.Controls.Add(Me.TextBox61)
        Me.GroupBox6.Controls.Add(Me.TextBox59)
        Me.GroupBox6.Controls.Add(Me.Label30)
        Me.GroupBox6.Controls.Add(Me.TextBox58)
        Me.GroupBox6.Controls.Add(Me.TextBox57)
        Me.GroupBox6.Controls.Add(Me.TextBox56)
        Me.GroupBox6.Controls.Add(Me.TextBox54)
        Me.GroupBox6.Controls.Add(Me.Label31)
        Me.GroupBox6.Controls.Add(Me.TextBox53)
        Me.GroupBox6.Controls.Add(Me.TextBox52)
        Me.GroupBox6.Controls.Add(Me.TextBox51)
        Me.GroupBox6.Controls.Add(Me.TextBox49)
        Me.GroupBox6.Controls.Add(Me.Label32)
        Me.GroupBox6.Controls.Add(Me.TextBox48)
        Me.GroupBox6.Controls.Add(Me.TextBox47)
        Me.GroupBox6.Controls.Add(Me.TextBox44)
        Me.GroupBox6.Controls.Add(Me.TextBox42)
        Me.GroupBox6.Location = New System.Drawing.Point(0, 211)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(650, 248)
        Me.GroupBox6.TabIndex = 8
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "SEUR"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(6, 15)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(64, 13)
        Me.Label21.TabIndex = 0
        Me.Label21.Text = "Precio base"
        '
        'TextBox73
        '
        Me.TextBox73.Location = New System.Drawing.Point(113, 12)
        Me.TextBox73.Name = "TextBox73"
        Me.TextBox73.Size = New System.Drawing.Size(70, 20)
        Me.TextBox73.TabIndex = 1
        '
        'TextBox72
        '
        Me.TextBox72.Location = New System.Drawing.Point(188, 12)
        Me.TextBox72.Name = "TextBox72"
        Me.TextBox72.Size = New System.Drawing.Size(70, 20)
        Me.TextBox72.TabIndex = 2
        '
        'TextBox71
        '
        Me.TextBox71.Location = New System.Drawing.Point(338, 12)
        Me.TextBox71.Name = "TextBox71"
        Me.TextBox71.Size = New System.Drawing.Size(70, 20)
        Me.TextBox71.TabIndex = 3
        '
        'TextBox69
        '
        Me.TextBox69.Location = New System.Drawing.Point(488, 12)
        Me.TextBox69.Name = "TextBox69"
        Me.TextBox69.Size = New System.Drawing.Size(70, 20)
        Me.TextBox69.TabIndex = 4
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(6, 41)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(23, 13)
        Me.Label22.TabIndex = 5
        Me.Label22.Text = "Fijo"
        '
        'TextBox68
        '
        Me.TextBox68.Location = New System.Drawing.Point(113, 38)
        Me.TextBox68.Name = "TextBox68"
        Me.TextBox68.Size = New System.Drawing.Size(70, 20)
        Me.TextBox68.TabIndex = 6
        '
        'TextBox67
        '
        Me.TextBox67.Location = New System.Drawing.Point(188, 38)
        Me.TextBox67.Name = "TextBox67"
        Me.TextBox67.Size = New System.Drawing.Size(70, 20)
        Me.TextBox67.TabIndex = 7
        '
        'TextBox66
        '
        Me.TextBox66.Location = New System.Drawing.Point(338, 38)
        Me.TextBox66.Name = "TextBox66"
        Me.TextBox66.Size = New System.Drawing.Size(70, 20)
        Me.TextBox66.TabIndex = 8
        '
        'TextBox64
        '
        Me.TextBox64.Location = New System.Drawing.Point(488, 38)
        Me.TextBox64.Name = "TextBox64"
        Me.TextBox64.Size = New System.Drawing.Size(70, 20)
        Me.TextBox64.TabIndex = 9
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Location = New System.Drawing.Point(6, 67)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(66, 13)
        Me.Label36.TabIndex = 10
        Me.Label36.Text = "Combustible"
        '
        'TextBox85
        '
        Me.TextBox85.Location = New System.Drawing.Point(113, 64)
        Me.TextBox85.Name = "TextBox85"
        Me.TextBox85.Size = New System.Drawing.Size(70, 20)
        Me.TextBox85.TabIndex = 11
        '
        'TextBox84
        '
        Me.TextBox84.Location = New System.Drawing.Point(188, 64)
        Me.TextBox84.Name = "TextBox84"
        Me.TextBox84.Size = New System.Drawing.Size(70, 20)
        Me.TextBox84.TabIndex = 12
        '
        'TextBox83
        '
        Me.TextBox83.Location = New System.Drawing.Point(338, 64)
        Me.TextBox83.Name = "TextBox83"
        Me.TextBox83.Size = New System.Drawing.Size(70, 20)
        Me.TextBox83.TabIndex = 13
        '
        'TextBox82
        '
        Me.TextBox82.Location = New System.Drawing.Point(488, 64)
        Me.TextBox82.Name = "TextBox82"
        Me.TextBox82.Size = New System.Drawing.Size(70, 20)
        Me.TextBox82.TabIndex = 14
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(6, 93)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(86, 13)
        Me.Label23.TabIndex = 15
        Me.Label23.Text = "Aéreo/Marítimo"
        '
        'TextBox60
        '
        Me.TextBox60.Enabled = False
        Me.TextBox60.Location = New System.Drawing.Point(113, 90)
        Me.TextBox60.Name = "TextBox60"
        Me.TextBox60.Size = New System.Drawing.Size(70, 20)
        Me.TextBox60.TabIndex = 16
        '
        'TextBox55
        '
        Me.TextBox55.Enabled = False
        Me.TextBox55.Location = New System.Drawing.Point(188, 90)
        Me.TextBox55.Name = "TextBox55"
        Me.TextBox55.Size = New System.Drawing.Size(70, 20)
        Me.TextBox55.TabIndex = 17
        '
        'TextBox50
        '
        Me.TextBox50.Enabled = False
        Me.TextBox50.Location = New System.Drawing.Point(338, 90)
        Me.TextBox50.Name = "TextBox50"
        Me.TextBox50.Size = New System.Drawing.Size(70, 20)
        Me.TextBox50.TabIndex = 18
        '
        'TextBox43
        '
        Me.TextBox43.Enabled = False
        Me.TextBox43.Location = New System.Drawing.Point(488, 90)
        Me.TextBox43.Name = "TextBox43"
        Me.TextBox43.Size = New System.Drawing.Size(70, 20)
        Me.TextBox43.TabIndex = 19
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(6, 119)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(31, 13)
        Me.Label27.TabIndex = 20
        Me.Label27.Text = "Otros"
        '
        'TextBox75
        '
        Me.TextBox75.Location = New System.Drawing.Point(113, 116)
        Me.TextBox75.Name = "TextBox75"
        Me.TextBox75.Size = New System.Drawing.Size(70, 20)
        Me.TextBox75.TabIndex = 21
        '
        'TextBox74
        '
        Me.TextBox74.Location = New System.Drawing.Point(188, 116)
        Me.TextBox74.Name = "TextBox74"
        Me.TextBox74.Size = New System.Drawing.Size(70, 20)
        Me.TextBox74.TabIndex = 22
        '
        'TextBox70
        '
        Me.TextBox70.Location = New System.Drawing.Point(338, 116)
        Me.TextBox70.Name = "TextBox70"
        Me.TextBox70.Size = New System.Drawing.Size(70, 20)
        Me.TextBox70.TabIndex = 23
        '
        'TextBox65
        '
        Me.TextBox65.Location = New System.Drawing.Point(488, 116)
        Me.TextBox65.Name = "TextBox65"
        Me.TextBox65.Size = New System.Drawing.Size(70, 20)
        Me.TextBox65.TabIndex = 24
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(6, 145)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(41, 13)
        Me.Label29.TabIndex = 25
        Me.Label29.Text = "Sábado"
        '
        'TextBox63
        '
        Me.TextBox63.Location = New System.Drawing.Point(113, 142)
        Me.TextBox63.Name = "TextBox63"
        Me.TextBox63.Size = New System.Drawing.Size(70, 20)
        Me.TextBox63.TabIndex = 26
        '
        'TextBox62
        '
        Me.TextBox62.Location = New System.Drawing.Point(188, 142)
        Me.TextBox62.Name = "TextBox62"
        Me.TextBox62.Size = New System.Drawing.Size(70, 20)
        Me.TextBox62.TabIndex = 27
        '
        'TextBox61
        '
        Me.TextBox61.Location = New System.Drawing.Point(338, 142)
        Me.TextBox61.Name = "TextBox61"
        Me.TextBox61.Size = New System.Drawing.Size(70, 20)
        Me.TextBox61.TabIndex = 28
        '
        'TextBox59
        '
        Me.TextBox59.Location = New System.Drawing.Point(488, 142)
        Me.TextBox59.Name = "TextBox59"
        Me.TextBox59.Size = New System.Drawing.Size(70, 20)
        Me.TextBox59.TabIndex = 29
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(6, 171)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(71, 13)
        Me.Label30.TabIndex = 30
        Me.Label30.Text = "Largo > 3000"
        '
        'TextBox58
        '
        Me.TextBox58.Location = New System.Drawing.Point(113, 168)
        Me.TextBox58.Name = "TextBox58"
        Me.TextBox58.Size = New System.Drawing.Size(70, 20)
        Me.TextBox58.TabIndex = 31
        '
        'TextBox57
        '
        Me.TextBox57.Location = New System.Drawing.Point(188, 168)
        Me.TextBox57.Name = "TextBox57"
        Me.TextBox57.Size = New System.Drawing.Size(70, 20)
        Me.TextBox57.TabIndex = 32
        '
        'TextBox56
        '
        Me.TextBox56.Location = New System.Drawing.Point(338, 168)
        Me.TextBox56.Name = "TextBox56"
        Me.TextBox56.Size = New System.Drawing.Size(70, 20)
        Me.TextBox56.TabIndex = 33
        '
        'TextBox54
        '
        Me.TextBox54.Location = New System.Drawing.Point(488, 168)
        Me.TextBox54.Name = "TextBox54"
        Me.TextBox54.Size = New System.Drawing.Size(70, 20)
        Me.TextBox54.TabIndex = 34
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Location = New System.Drawing.Point(6, 197)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(73, 13)
        Me.Label31.TabIndex = 35
        Me.Label31.Text = "No paletizado"
        '
        'TextBox53
        '
        Me.TextBox53.Location = New System.Drawing.Point(113, 194)
        Me.TextBox53.Name = "TextBox53"
        Me.TextBox53.Size = New System.Drawing.Size(70, 20)
        Me.TextBox53.TabIndex = 36
        '
        'TextBox52
        '
        Me.TextBox52.Location = New System.Drawing.Point(188, 194)
        Me.TextBox52.Name = "TextBox52"
        Me.TextBox52.Size = New System.Drawing.Size(70, 20)
        Me.TextBox52.TabIndex = 37
        '
        'TextBox51
        '
        Me.TextBox51.Location = New System.Drawing.Point(338, 194)
        Me.TextBox51.Name = "TextBox51"
        Me.TextBox51.Size = New System.Drawing.Size(70, 20)
        Me.TextBox51.TabIndex = 38
        '
        'TextBox49
        '
        Me.TextBox49.Location = New System.Drawing.Point(488, 194)
        Me.TextBox49.Name = "TextBox49"
        Me.TextBox49.Size = New System.Drawing.Size(70, 20)
        Me.TextBox49.TabIndex = 39
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(6, 223)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(30, 13)
        Me.Label32.TabIndex = 40
        Me.Label32.Text = "Total"
        '
        'TextBox48
        '
        Me.TextBox48.Location = New System.Drawing.Point(113, 220)
        Me.TextBox48.Name = "TextBox48"
        Me.TextBox48.Size = New System.Drawing.Size(70, 20)
        Me.TextBox48.TabIndex = 41
        '
        'TextBox47
        '
        Me.TextBox47.Location = New System.Drawing.Point(188, 220)
        Me.TextBox47.Name = "TextBox47"
        Me.TextBox47.Size = New System.Drawing.Size(70, 20)
        Me.TextBox47.TabIndex = 42
        '
        'TextBox44
        '
        Me.TextBox44.Location = New System.Drawing.Point(338, 220)
        Me.TextBox44.Name = "TextBox44"
        Me.TextBox44.Size = New System.Drawing.Size(70, 20)
        Me.TextBox44.TabIndex = 43
        '
        'TextBox42
        '
        Me.TextBox42.Location = New System.Drawing.Point(488, 220)
        Me.TextBox42.Name = "TextBox42"
        Me.TextBox42.Size = New System.Drawing.Size(70, 20)
        Me.TextBox42.TabIndex = 44
        '
        'GroupBox14
        '
        Me.GroupBox14.Controls.Add(Me.Label48)
        Me.GroupBox14.Controls.Add(Me.TextBox109)
        Me.GroupBox14.Controls.Add(Me.TextBox108)
        Me.GroupBox14.Controls.Add(Me.TextBox107)
        Me.GroupBox14.Controls.Add(Me.Label54)
        Me.GroupBox14.Controls.Add(Me.TextBox127)
        Me.GroupBox14.Controls.Add(Me.TextBox126)
        Me.GroupBox14.Controls.Add(Me.TextBox125)
        Me.GroupBox14.Controls.Add(Me.Label50)
        Me.GroupBox14.Controls.Add(Me.TextBox117)
        Me.GroupBox14.Controls.Add(Me.TextBox116)
        Me.GroupBox14.Controls.Add(Me.TextBox115)
        Me.GroupBox14.Location = New System.Drawing.Point(0, 465)
        Me.GroupBox14.Name = "GroupBox14"
        Me.GroupBox14.Size = New System.Drawing.Size(650, 92)
        Me.GroupBox14.TabIndex = 9
        Me.GroupBox14.TabStop = False
        Me.GroupBox14.Text = "NACEX"
        '
        'Label48
        '
        Me.Label48.AutoSize = True
        Me.Label48.Location = New System.Drawing.Point(6, 15)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(64, 13)
        Me.Label48.TabIndex = 0
        Me.Label48.Text = "Precio base"
        '
        'TextBox109
        '
        Me.TextBox109.Location = New System.Drawing.Point(188, 12)
        Me.TextBox109.Name = "TextBox109"
        Me.TextBox109.Size = New System.Drawing.Size(70, 20)
        Me.TextBox109.TabIndex = 1
        '
        'TextBox108
        '
        Me.TextBox108.Location = New System.Drawing.Point(263, 12)
        Me.TextBox108.Name = "TextBox108"
        Me.TextBox108.Size = New System.Drawing.Size(70, 20)
        Me.TextBox108.TabIndex = 2
        '
        'TextBox107
        '
        Me.TextBox107.Location = New System.Drawing.Point(488, 12)
        Me.TextBox107.Name = "TextBox107"
        Me.TextBox107.Size = New System.Drawing.Size(70, 20)
        Me.TextBox107.TabIndex = 3
        '
        'Label54
        '
        Me.Label54.AutoSize = True
        Me.Label54.Location = New System.Drawing.Point(6, 41)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(41, 13)
        Me.Label54.TabIndex = 4
        Me.Label54.Text = "Exceso"
        '
        'TextBox127
        '
        Me.TextBox127.Location = New System.Drawing.Point(188, 38)
        Me.TextBox127.Name = "TextBox127"
        Me.TextBox127.Size = New System.Drawing.Size(70, 20)
        Me.TextBox127.TabIndex = 5
        '
        'TextBox126
        '
        Me.TextBox126.Location = New System.Drawing.Point(263, 38)
        Me.TextBox126.Name = "TextBox126"
        Me.TextBox126.Size = New System.Drawing.Size(70, 20)
        Me.TextBox126.TabIndex = 6
        '
        'TextBox125
        '
        Me.TextBox125.Location = New System.Drawing.Point(488, 38)
        Me.TextBox125.Name = "TextBox125"
        Me.TextBox125.Size = New System.Drawing.Size(70, 20)
        Me.TextBox125.TabIndex = 7
        '
        'Label50
        '
        Me.Label50.AutoSize = True
        Me.Label50.Location = New System.Drawing.Point(6, 67)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(30, 13)
        Me.Label50.TabIndex = 8
        Me.Label50.Text = "Total"
        '
        'TextBox117
        '
        Me.TextBox117.Location = New System.Drawing.Point(188, 64)
        Me.TextBox117.Name = "TextBox117"
        Me.TextBox117.Size = New System.Drawing.Size(70, 20)
        Me.TextBox117.TabIndex = 9
        '
        'TextBox116
        '
        Me.TextBox116.Location = New System.Drawing.Point(263, 64)
        Me.TextBox116.Name = "TextBox116"
        Me.TextBox116.Size = New System.Drawing.Size(70, 20)
        Me.TextBox116.TabIndex = 10
        '
        'TextBox115
        '
        Me.TextBox115.Location = New System.Drawing.Point(488, 64)
        Me.TextBox115.Name = "TextBox115"
        Me.TextBox115.Size = New System.Drawing.Size(70, 20)
        Me.TextBox115.TabIndex = 11
        '
        'GroupBox15
        '
        Me.GroupBox15.Controls.Add(Me.Label49)
        Me.GroupBox15.Controls.Add(Me.TextBox113)
        Me.GroupBox15.Controls.Add(Me.TextBox112)
        Me.GroupBox15.Controls.Add(Me.TextBox111)
        Me.GroupBox15.Controls.Add(Me.TextBox131)
        Me.GroupBox15.Controls.Add(Me.Label52)
        Me.GroupBox15.Controls.Add(Me.TextBox121)
        Me.GroupBox15.Controls.Add(Me.TextBox120)
        Me.GroupBox15.Controls.Add(Me.TextBox119)
        Me.GroupBox15.Controls.Add(Me.TextBox129)
        Me.GroupBox15.Controls.Add(Me.Label53)
        Me.GroupBox15.Controls.Add(Me.TextBox124)
        Me.GroupBox15.Controls.Add(Me.TextBox123)
        Me.GroupBox15.Controls.Add(Me.TextBox122)
        Me.GroupBox15.Controls.Add(Me.TextBox128)
        Me.GroupBox15.Controls.Add(Me.Label51)
        Me.GroupBox15.Controls.Add(Me.TextBox118)
        Me.GroupBox15.Controls.Add(Me.TextBox114)
        Me.GroupBox15.Controls.Add(Me.TextBox110)
        Me.GroupBox15.Controls.Add(Me.TextBox130)
        Me.GroupBox15.Location = New System.Drawing.Point(0, 563)
        Me.GroupBox15.Name = "GroupBox15"
        Me.GroupBox15.Size = New System.Drawing.Size(650, 118)
        Me.GroupBox15.TabIndex = 10
        Me.GroupBox15.TabStop = False
        Me.GroupBox15.Text = "TNT"
        '
        'Label49
        '
        Me.Label49.AutoSize = True
        Me.Label49.Location = New System.Drawing.Point(6, 15)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(64, 13)
        Me.Label49.TabIndex = 0
        Me.Label49.Text = "Precio base"
        '
        'TextBox113
        '
        Me.TextBox113.Location = New System.Drawing.Point(188, 12)
        Me.TextBox113.Name = "TextBox113"
        Me.TextBox113.Size = New System.Drawing.Size(70, 20)
        Me.TextBox113.TabIndex = 1
        '
        'TextBox112
        '
        Me.TextBox112.Location = New System.Drawing.Point(263, 12)
        Me.TextBox112.Name = "TextBox112"
        Me.TextBox112.Size = New System.Drawing.Size(70, 20)
        Me.TextBox112.TabIndex = 2
        '
        'TextBox111
        '
        Me.TextBox111.Location = New System.Drawing.Point(488, 12)
        Me.TextBox111.Name = "TextBox111"
        Me.TextBox111.Size = New System.Drawing.Size(70, 20)
        Me.TextBox111.TabIndex = 3
        '
        'TextBox131
        '
        Me.TextBox131.Location = New System.Drawing.Point(563, 12)
        Me.TextBox131.Name = "TextBox131"
        Me.TextBox131.Size = New System.Drawing.Size(70, 20)
        Me.TextBox131.TabIndex = 4
        '
        'Label52
        '
        Me.Label52.AutoSize = True
        Me.Label52.Location = New System.Drawing.Point(6, 41)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(42, 13)
        Me.Label52.TabIndex = 5
        Me.Label52.Text = "Destino"
        '
        'TextBox121
        '
        Me.TextBox121.Location = New System.Drawing.Point(188, 38)
        Me.TextBox121.Name = "TextBox121"
        Me.TextBox121.Size = New System.Drawing.Size(70, 20)
        Me.TextBox121.TabIndex = 6
        '
        'TextBox120
        '
        Me.TextBox120.Location = New System.Drawing.Point(263, 38)
        Me.TextBox120.Name = "TextBox120"
        Me.TextBox120.Size = New System.Drawing.Size(70, 20)
        Me.TextBox120.TabIndex = 7
        '
        'TextBox119
        '
        Me.TextBox119.Location = New System.Drawing.Point(488, 38)
        Me.TextBox119.Name = "TextBox119"
        Me.TextBox119.Size = New System.Drawing.Size(70, 20)
        Me.TextBox119.TabIndex = 8
        '
        'TextBox129
        '
        Me.TextBox129.Location = New System.Drawing.Point(563, 38)
        Me.TextBox129.Name = "TextBox129"
        Me.TextBox129.Size = New System.Drawing.Size(70, 20)
        Me.TextBox129.TabIndex = 9
        '
        'Label53
        '
        Me.Label53.AutoSize = True
        Me.Label53.Location = New System.Drawing.Point(6, 67)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(36, 13)
        Me.Label53.TabIndex = 10
        Me.Label53.Text = "Origen"
        '
        'TextBox124
        '
        Me.TextBox124.Location = New System.Drawing.Point(188, 64)
        Me.TextBox124.Name = "TextBox124"
        Me.TextBox124.Size = New System.Drawing.Size(70, 20)
        Me.TextBox124.TabIndex = 11
        '
        'TextBox123
        '
        Me.TextBox123.Location = New System.Drawing.Point(263, 64)
        Me.TextBox123.Name = "TextBox123"
        Me.TextBox123.Size = New System.Drawing.Size(70, 20)
        Me.TextBox123.TabIndex = 12
        '
        'TextBox122
        '
        Me.TextBox122.Location = New System.Drawing.Point(488, 64)
        Me.TextBox122.Name = "TextBox122"
        Me.TextBox122.Size = New System.Drawing.Size(70, 20)
        Me.TextBox122.TabIndex = 13
        '
        'TextBox128
        '
        Me.TextBox128.Location = New System.Drawing.Point(563, 64)
        Me.TextBox128.Name = "TextBox128"
        Me.TextBox128.Size = New System.Drawing.Size(70, 20)
        Me.TextBox128.TabIndex = 14
        '
        'Label51
        '
        Me.Label51.AutoSize = True
        Me.Label51.Location = New System.Drawing.Point(6, 93)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(30, 13)
        Me.Label51.TabIndex = 15
        Me.Label51.Text = "Total"
        '
        'TextBox118
        '
        Me.TextBox118.Location = New System.Drawing.Point(188, 90)
        Me.TextBox118.Name = "TextBox118"
        Me.TextBox118.Size = New System.Drawing.Size(70, 20)
        Me.TextBox118.TabIndex = 16
        '
        'TextBox114
        '
        Me.TextBox114.Location = New System.Drawing.Point(263, 90)
        Me.TextBox114.Name = "TextBox114"
        Me.TextBox114.Size = New System.Drawing.Size(70, 20)
        Me.TextBox114.TabIndex = 17
        '
        'TextBox110
        '
        Me.TextBox110.Location = New System.Drawing.Point(488, 90)
        Me.TextBox110.Name = "TextBox110"
        Me.TextBox110.Size = New System.Drawing.Size(70, 20)
        Me.TextBox110.TabIndex = 18
        '
        'TextBox130
        '
        Me.TextBox130.Location = New System.Drawing.Point(563, 90)
        Me.TextBox130.Name = "TextBox130"
        Me.TextBox130.Size = New System.Drawing.Size(70, 20)
        Me.TextBox130.TabIndex = 19
        '
        'GroupBox11
        '
        Me.GroupBox11.Controls.Add(Me.Label41)
        Me.GroupBox11.Controls.Add(Me.TextBox87)
        Me.GroupBox11.Controls.Add(Me.Label42)
        Me.GroupBox11.Controls.Add(Me.TextBox88)
        Me.GroupBox11.Location = New System.Drawing.Point(612, 710)
        Me.GroupBox11.Name = "GroupBox11"
        Me.GroupBox11.Size = New System.Drawing.Size(200, 78)
        Me.GroupBox11.TabIndex = 51
        Me.GroupBox11.TabStop = False
        Me.GroupBox11.Text = "Opción más económica"
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Location = New System.Drawing.Point(6, 25)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(73, 13)
        Me.Label41.TabIndex = 0
        Me.Label41.Text = "Diferencia (€)"
        '
        'TextBox87
        '
        Me.TextBox87.Location = New System.Drawing.Point(110, 22)
        Me.TextBox87.Name = "TextBox87"
        Me.TextBox87.Size = New System.Drawing.Size(80, 20)
        Me.TextBox87.TabIndex = 1
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Location = New System.Drawing.Point(6, 51)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(73, 13)
        Me.Label42.TabIndex = 2
        Me.Label42.Text = "Diferencia (%)"
        '
        'TextBox88
        '
        Me.TextBox88.Location = New System.Drawing.Point(110, 48)
        Me.TextBox88.Name = "TextBox88"
        Me.TextBox88.Size = New System.Drawing.Size(80, 20)
        Me.TextBox88.TabIndex = 3
        '
        'GroupBox12
        '
        Me.GroupBox12.Controls.Add(Me.Label43)
        Me.GroupBox12.Controls.Add(Me.TextBox104)
        Me.GroupBox12.Controls.Add(Me.Label44)
        Me.GroupBox12.Controls.Add(Me.TextBox105)
        Me.GroupBox12.Location = New System.Drawing.Point(820, 710)
        Me.GroupBox12.Name = "GroupBox12"
        Me.GroupBox12.Size = New System.Drawing.Size(200, 78)
        Me.GroupBox12.TabIndex = 52
        Me.GroupBox12.TabStop = False
        Me.GroupBox12.Text = "Precio por km"
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Location = New System.Drawing.Point(6, 25)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(58, 13)
        Me.Label43.TabIndex = 0
        Me.Label43.Text = "Kilómetros"
        '
        'TextBox104
        '
        Me.TextBox104.Location = New System.Drawing.Point(110, 22)
        Me.TextBox104.Name = "TextBox104"
        Me.TextBox104.Size = New System.Drawing.Size(80, 20)
        Me.TextBox104.TabIndex = 1
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.Location = New System.Drawing.Point(6, 51)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(54, 13)
        Me.Label44.TabIndex = 2
        Me.Label44.Text = "Precio (€)"
        '
        'TextBox105
        '
        Me.TextBox105.Location = New System.Drawing.Point(110, 48)
        Me.TextBox105.Name = "TextBox105"
        Me.TextBox105.Size = New System.Drawing.Size(80, 20)
        Me.TextBox105.TabIndex = 3
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Location = New System.Drawing.Point(1032, 719)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(44, 13)
        Me.Label39.TabIndex = 53
        Me.Label39.Text = "Agencia"
        '
        'ComboBox4
        '
        Me.ComboBox4.FormattingEnabled = True
        Me.ComboBox4.Location = New System.Drawing.Point(1092, 716)
        Me.ComboBox4.Name = "ComboBox4"
        Me.ComboBox4.Size = New System.Drawing.Size(180, 21)
        Me.ComboBox4.TabIndex = 54
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Location = New System.Drawing.Point(1032, 746)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(45, 13)
        Me.Label40.TabIndex = 55
        Me.Label40.Text = "Servicio"
        '
        'ComboBox5
        '
        Me.ComboBox5.FormattingEnabled = True
        Me.ComboBox5.Location = New System.Drawing.Point(1092, 743)
        Me.ComboBox5.Name = "ComboBox5"
        Me.ComboBox5.Size = New System.Drawing.Size(180, 21)
        Me.ComboBox5.TabIndex = 56
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.Label16)
        Me.GroupBox7.Controls.Add(Me.Label18)
        Me.GroupBox7.Controls.Add(Me.Label19)
        Me.GroupBox7.Controls.Add(Me.Label33)
        Me.GroupBox7.Controls.Add(Me.Label34)
        Me.GroupBox7.Controls.Add(Me.ComboBox6)
        Me.GroupBox7.Controls.Add(Me.TextBox79)
        Me.GroupBox7.Controls.Add(Me.TextBox78)
        Me.GroupBox7.Controls.Add(Me.TextBox77)
        Me.GroupBox7.Controls.Add(Me.TextBox76)
        Me.GroupBox7.Controls.Add(Me.TextBox80)
        Me.GroupBox7.Controls.Add(Me.ComboBox7)
        Me.GroupBox7.Controls.Add(Me.TextBox103)
        Me.GroupBox7.Controls.Add(Me.TextBox102)
        Me.GroupBox7.Controls.Add(Me.TextBox101)
        Me.GroupBox7.Controls.Add(Me.TextBox100)
        Me.GroupBox7.Controls.Add(Me.TextBox99)
        Me.GroupBox7.Controls.Add(Me.ComboBox8)
        Me.GroupBox7.Controls.Add(Me.TextBox98)
        Me.GroupBox7.Controls.Add(Me.TextBox97)
        Me.GroupBox7.Controls.Add(Me.TextBox96)
        Me.GroupBox7.Controls.Add(Me.TextBox95)
        Me.GroupBox7.Controls.Add(Me.TextBox94)
        Me.GroupBox7.Controls.Add(Me.ComboBox9)
        Me.GroupBox7.Controls.Add(Me.TextBox93)
        Me.GroupBox7.Controls.Add(Me.TextBox92)
        Me.GroupBox7.Controls.Add(Me.TextBox91)
        Me.GroupBox7.Controls.Add(Me.TextBox90)
        Me.GroupBox7.Controls.Add(Me.TextBox89)
        Me.GroupBox7.Location = New System.Drawing.Point(12, 796)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(555, 186)
        Me.GroupBox7.TabIndex = 57
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "Costes transportistas"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(6, 46)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(64, 13)
        Me.Label16.TabIndex = 0
        Me.Label16.Text = "Precio base"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(6, 72)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(74, 13)
        Me.Label18.TabIndex = 1
        Me.Label18.Text = "Disponibilidad"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(6, 98)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(63, 13)
        Me.Label19.TabIndex = 2
        Me.Label19.Text = "Suplemento"
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Location = New System.Drawing.Point(6, 124)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(86, 13)
        Me.Label33.TabIndex = 3
        Me.Label33.Text = "Aéreo/Marítimo"
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Location = New System.Drawing.Point(6, 159)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(30, 13)
        Me.Label34.TabIndex = 4
        Me.Label34.Text = "Total"
        '
        'ComboBox6
        '
        Me.ComboBox6.FormattingEnabled = True
        Me.ComboBox6.Location = New System.Drawing.Point(150, 16)
        Me.ComboBox6.Name = "ComboBox6"
        Me.ComboBox6.Size = New System.Drawing.Size(95, 21)
        Me.ComboBox6.TabIndex = 5
        '
        'TextBox79
        '
        Me.TextBox79.Location = New System.Drawing.Point(150, 43)
        Me.TextBox79.Name = "TextBox79"
        Me.TextBox79.Size = New System.Drawing.Size(95, 20)
        Me.TextBox79.TabIndex = 6
        '
        'TextBox78
        '
        Me.TextBox78.Location = New System.Drawing.Point(150, 69)
        Me.TextBox78.Name = "TextBox78"
        Me.TextBox78.Size = New System.Drawing.Size(95, 20)
        Me.TextBox78.TabIndex = 7
        '
        'TextBox77
        '
        Me.TextBox77.Location = New System.Drawing.Point(150, 95)
        Me.TextBox77.Name = "TextBox77"
        Me.TextBox77.Size = New System.Drawing.Size(95, 20)
        Me.TextBox77.TabIndex = 8
        '
        'TextBox76
        '
        Me.TextBox76.Enabled = False
        Me.TextBox76.Location = New System.Drawing.Point(150, 121)
        Me.TextBox76.Name = "TextBox76"
        Me.TextBox76.Size = New System.Drawing.Size(95, 20)
        Me.TextBox76.TabIndex = 9
        '
        'TextBox80
        '
        Me.TextBox80.Location = New System.Drawing.Point(150, 156)
        Me.TextBox80.Name = "TextBox80"
        Me.TextBox80.Size = New System.Drawing.Size(95, 20)
        Me.TextBox80.TabIndex = 10
        '
        'ComboBox7
        '
        Me.ComboBox7.FormattingEnabled = True
        Me.ComboBox7.Location = New System.Drawing.Point(250, 16)
        Me.ComboBox7.Name = "ComboBox7"
        Me.ComboBox7.Size = New System.Drawing.Size(95, 21)
        Me.ComboBox7.TabIndex = 11
        '
        'TextBox103
        '
        Me.TextBox103.Location = New System.Drawing.Point(250, 43)
        Me.TextBox103.Name = "TextBox103"
        Me.TextBox103.Size = New System.Drawing.Size(95, 20)
        Me.TextBox103.TabIndex = 12
        '
        'TextBox102
        '
        Me.TextBox102.Location = New System.Drawing.Point(250, 69)
        Me.TextBox102.Name = "TextBox102"
        Me.TextBox102.Size = New System.Drawing.Size(95, 20)
        Me.TextBox102.TabIndex = 13
        '
        'TextBox101
        '
        Me.TextBox101.Location = New System.Drawing.Point(250, 95)
        Me.TextBox101.Name = "TextBox101"
        Me.TextBox101.Size = New System.Drawing.Size(95, 20)
        Me.TextBox101.TabIndex = 14
        '
        'TextBox100
        '
        Me.TextBox100.Enabled = False
        Me.TextBox100.Location = New System.Drawing.Point(250, 121)
        Me.TextBox100.Name = "TextBox100"
        Me.TextBox100.Size = New System.Drawing.Size(95, 20)
        Me.TextBox100.TabIndex = 15
        '
        'TextBox99
        '
        Me.TextBox99.Location = New System.Drawing.Point(250, 156)
        Me.TextBox99.Name = "TextBox99"
        Me.TextBox99.Size = New System.Drawing.Size(95, 20)
        Me.TextBox99.TabIndex = 16
        '
        'ComboBox8
        '
        Me.ComboBox8.FormattingEnabled = True
        Me.ComboBox8.Location = New System.Drawing.Point(350, 16)
        Me.ComboBox8.Name = "ComboBox8"
        Me.ComboBox8.Size = New System.Drawing.Size(95, 21)
        Me.ComboBox8.TabIndex = 17
        '
        'TextBox98
        '
        Me.TextBox98.Location = New System.Drawing.Point(350, 43)
        Me.TextBox98.Name = "TextBox98"
        Me.TextBox98.Size = New System.Drawing.Size(95, 20)
        Me.TextBox98.TabIndex = 18
        '
        'TextBox97
        '
        Me.TextBox97.Location = New System.Drawing.Point(350, 69)
        Me.TextBox97.Name = "TextBox97"
        Me.TextBox97.Size = New System.Drawing.Size(95, 20)
        Me.TextBox97.TabIndex = 19
        '
        'TextBox96
        '
        Me.TextBox96.Location = New System.Drawing.Point(350, 95)
        Me.TextBox96.Name = "TextBox96"
        Me.TextBox96.Size = New System.Drawing.Size(95, 20)
        Me.TextBox96.TabIndex = 20
        '
        'TextBox95
        '
        Me.TextBox95.Enabled = False
        Me.TextBox95.Location = New System.Drawing.Point(350, 121)
        Me.TextBox95.Name = "TextBox95"
        Me.TextBox95.Size = New System.Drawing.Size(95, 20)
        Me.TextBox95.TabIndex = 21
        '
        'TextBox94
        '
        Me.TextBox94.Location = New System.Drawing.Point(350, 156)
        Me.TextBox94.Name = "TextBox94"
        Me.TextBox94.Size = New System.Drawing.Size(95, 20)
        Me.TextBox94.TabIndex = 22
        '
        'ComboBox9
        '
        Me.ComboBox9.FormattingEnabled = True
        Me.ComboBox9.Location = New System.Drawing.Point(450, 16)
        Me.ComboBox9.Name = "ComboBox9"
        Me.ComboBox9.Size = New System.Drawing.Size(95, 21)
        Me.ComboBox9.TabIndex = 23
        '
        'TextBox93
        '
        Me.TextBox93.Location = New System.Drawing.Point(450, 43)
        Me.TextBox93.Name = "TextBox93"
        Me.TextBox93.Size = New System.Drawing.Size(95, 20)
        Me.TextBox93.TabIndex = 24
        '
        'TextBox92
        '
        Me.TextBox92.Location = New System.Drawing.Point(450, 69)
        Me.TextBox92.Name = "TextBox92"
        Me.TextBox92.Size = New System.Drawing.Size(95, 20)
        Me.TextBox92.TabIndex = 25
        '
        'TextBox91
        '
        Me.TextBox91.Location = New System.Drawing.Point(450, 95)
        Me.TextBox91.Name = "TextBox91"
        Me.TextBox91.Size = New System.Drawing.Size(95, 20)
        Me.TextBox91.TabIndex = 26
        '
        'TextBox90
        '
        Me.TextBox90.Enabled = False
        Me.TextBox90.Location = New System.Drawing.Point(450, 121)
        Me.TextBox90.Name = "TextBox90"
        Me.TextBox90.Size = New System.Drawing.Size(95, 20)
        Me.TextBox90.TabIndex = 27
        '
        'TextBox89
        '
        Me.TextBox89.Location = New System.Drawing.Point(450, 156)
        Me.TextBox89.Name = "TextBox89"
        Me.TextBox89.Size = New System.Drawing.Size(95, 20)
        Me.TextBox89.TabIndex = 28
        '
        'DataGridView1
        '
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column1, Me.Column2, Me.Column19, Me.Column17, Me.Column18, Me.Column3, Me.Column4, Me.Column5, Me.Column6, Me.Column7, Me.Column11, Me.Column8, Me.Column9, Me.Column10, Me.Column15, Me.Column12, Me.Column13, Me.Column14, Me.Column16, Me.Column20})
        Me.DataGridView1.Location = New System.Drawing.Point(575, 796)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.Size = New System.Drawing.Size(763, 186)
        Me.DataGridView1.TabIndex = 58
        '
        'Column1
        '
        Me.Column1.HeaderText = "Borrar"
        Me.Column1.Name = "Column1"
        '
        'Column2
        '
        Me.Column2.HeaderText = "Orden"
        Me.Column2.Name = "Column2"
        '
        'Column19
        '
        Me.Column19.HeaderText = "Clasificación"
        Me.Column19.Name = "Column19"
        '
        'Column17
        '
        Me.Column17.HeaderText = "Origen"
        Me.Column17.Name = "Column17"
        '
        'Column18
        '
        Me.Column18.HeaderText = "Destino"
        Me.Column18.Name = "Column18"
        '
        'Column3
        '
        Me.Column3.HeaderText = "Largo"
        Me.Column3.Name = "Column3"
        '
        'Column4
        '
        Me.Column4.HeaderText = "Alto"
        Me.Column4.Name = "Column4"
        '
        'Column5
        '
        Me.Column5.HeaderText = "Ancho"
        Me.Column5.Name = "Column5"
        '
        'Column6
        '
        Me.Column6.HeaderText = "Peso"
        Me.Column6.Name = "Column6"
        '
        'Column7
        '
        Me.Column7.HeaderText = "Tipo"
        Me.Column7.Name = "Column7"
        '
        'Column11
        '
        Me.Column11.HeaderText = "Aéreo/Marítimo"
        Me.Column11.Name = "Column11"
        '
        'Column8
        '
        Me.Column8.HeaderText = "Apilable"
        Me.Column8.Name = "Column8"
        '
        'Column9
        '
        Me.Column9.HeaderText = "Frágil"
        Me.Column9.Name = "Column9"
        '
        'Column10
        '
        Me.Column10.HeaderText = "Paletizado"
        Me.Column10.Name = "Column10"
        '
        'Column15
        '
        Me.Column15.HeaderText = "Contenedor"
        Me.Column15.Name = "Column15"
        '
        'Column12
        '
        Me.Column12.HeaderText = "Documentación"
        Me.Column12.Name = "Column12"
        '
        'Column13
        '
        Me.Column13.HeaderText = "Medios de carga"
        Me.Column13.Name = "Column13"
        '
        'Column14
        '
        Me.Column14.HeaderText = "Medios de descarga"
        Me.Column14.Name = "Column14"
        '
        'Column16
        '
        Me.Column16.HeaderText = "Id bulto"
        Me.Column16.Name = "Column16"
        '
        'Column20
        '
        Me.Column20.HeaderText = "Persona destino"
        Me.Column20.Name = "Column20"
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.Multiselect = True
        '
        'Bultos
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(1350, 994)
        Me.Controls.Add(Me.Label26)
        Me.Controls.Add(Me.TextBox45)
        Me.Controls.Add(Me.Label28)
        Me.Controls.Add(Me.TextBox46)
        Me.Controls.Add(Me.Label37)
        Me.Controls.Add(Me.TextBox86)
        Me.Controls.Add(Me.Label47)
        Me.Controls.Add(Me.Label46)
        Me.Controls.Add(Me.GroupBoxClasificacionEnvioAsuntoDatosGenerales)
        Me.Controls.Add(Me.Label24)
        Me.Controls.Add(Me.ComboBox1)
        Me.Controls.Add(Me.Label25)
        Me.Controls.Add(Me.ComboBox2)
        Me.Controls.Add(Me.Label38)
        Me.Controls.Add(Me.ComboBox3)
        Me.Controls.Add(Me.Label45)
        Me.Controls.Add(Me.DateTimePicker1)
        Me.Controls.Add(Me.Label35)
        Me.Controls.Add(Me.TextBox81)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.GroupBoxBultosDatosRecogida)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.TextBox10)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.TextBox9)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.TextBox25)
        Me.Controls.Add(Me.CheckBox1)
        Me.Controls.Add(Me.CheckBox5)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.GroupBox5)
        Me.Controls.Add(Me.GroupBox10)
        Me.Controls.Add(Me.GroupBox8)
        Me.Controls.Add(Me.CheckBox2)
        Me.Controls.Add(Me.TextBox106)
        Me.Controls.Add(Me.GroupBox13)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Button5)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button16)
        Me.Controls.Add(Me.Button4)
        Me.Controls.Add(Me.Button8)
        Me.Controls.Add(Me.Button6)
        Me.Controls.Add(Me.Button7)
        Me.Controls.Add(Me.ListBox1)
        Me.Controls.Add(Me.ButtonAñadir)
        Me.Controls.Add(Me.ButtonQuitar)
        Me.Controls.Add(Me.ButtonSubir)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox11)
        Me.Controls.Add(Me.GroupBox12)
        Me.Controls.Add(Me.Label39)
        Me.Controls.Add(Me.ComboBox4)
        Me.Controls.Add(Me.Label40)
        Me.Controls.Add(Me.ComboBox5)
        Me.Controls.Add(Me.GroupBox7)
        Me.Controls.Add(Me.DataGridView1)
        Me.Name = "Bultos"
        Me.Text = "Bultos"
        Me.GroupBoxClasificacionEnvioAsuntoDatosGenerales.ResumeLayout(False)
        Me.GroupBoxClasificacionEnvioAsuntoDatosGenerales.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox9.ResumeLayout(False)
        Me.GroupBox9.PerformLayout()
        Me.GroupBoxBultosDatosRecogida.ResumeLayout(False)
        Me.GroupBoxBultosDatosRecogida.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.GroupBox10.ResumeLayout(False)
        Me.GroupBox10.PerformLayout()
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox8.PerformLayout()
        Me.GroupBox13.ResumeLayout(False)
        Me.GroupBox13.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.GroupBox14.ResumeLayout(False)
        Me.GroupBox14.PerformLayout()
        Me.GroupBox15.ResumeLayout(False)
        Me.GroupBox15.PerformLayout()
        Me.GroupBox11.ResumeLayout(False)
        Me.GroupBox11.PerformLayout()
        Me.GroupBox12.ResumeLayout(False)
        Me.GroupBox12.PerformLayout()
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    ''' <summary>
    ''' WithEvents lets Handles clauses bind to these controls. Assigning a different control to one
    ''' of these fields moves its Handles handlers to the new control, and assigning Nothing
    ''' detaches them.
    ''' </summary>
    Friend WithEvents TextBox46 As TextBox
    Friend WithEvents Label28 As Label
    Friend WithEvents TextBox45 As TextBox
    Friend WithEvents Label26 As Label
    ''' <summary>
    ''' This group holds the five package-type radio buttons together with the "Otro" text box and
    ''' the dimension, weight and quantity boxes, so those five radios form one exclusive set.
    ''' </summary>
    Friend WithEvents GroupBoxBultosDatosRecogida As GroupBox
    ''' <summary>
    ''' By position, TextBox8 is the box labelled "Peso (kg)". TextBox4, TextBox5 and TextBox6 sit
    ''' beside the largo, alto and ancho labels in millimetres, and TextBox3 beside "Cantidad".
    ''' </summary>
    Friend WithEvents TextBox8 As TextBox
    Friend WithEvents LabelPesoBultos As Label
    Friend WithEvents TextBox7 As TextBox
    ''' <summary>
    ''' Radio buttons clear each other only within the same parent container, so these options
    ''' exclude one another only where they share a group box.
    ''' </summary>
    Friend WithEvents RadioButtonOtroBultos As RadioButton
    Friend WithEvents TextBox6 As TextBox
    Friend WithEvents LabelAnchoBultos As Label
    Friend WithEvents TextBox5 As TextBox
    Friend WithEvents LabelAltoBultos As Label
    Friend WithEvents TextBox4 As TextBox
    Friend WithEvents LabelLargoBultos As Label
    Friend WithEvents RadioButtonSobreBultos As RadioButton
    Friend WithEvents RadioButtonPaqueteBultos As RadioButton
    ''' <summary>
    ''' RadioButtonCajaBultos is the only package-type radio checked in the designer, so a freshly
    ''' built form reports Caja until the user picks another.
    ''' </summary>
    Friend WithEvents RadioButtonCajaBultos As RadioButton
    Friend WithEvents RadioButtonPaletBultos As RadioButton
    Friend WithEvents TextBox3 As TextBox
    Friend WithEvents LabelCantidadBultos As Label
    Friend WithEvents Button4 As Button
    Friend WithEvents GroupBox4 As GroupBox
    ''' <summary>
    ''' In GroupBox4 ("Apilable") RadioButton3, "Sí", starts checked. In GroupBox5 ("Frágil")
    ''' RadioButton6, "No", starts checked.
    ''' </summary>
    Friend WithEvents RadioButton3 As RadioButton
    Friend WithEvents RadioButton4 As RadioButton
    Friend WithEvents CheckBox1 As CheckBox
    Friend WithEvents GroupBox5 As GroupBox
    Friend WithEvents RadioButton5 As RadioButton
    Friend WithEvents RadioButton6 As RadioButton
    Friend WithEvents GroupBox10 As GroupBox
    ''' <summary>
    ''' Neither RadioButton14 (Aéreo) nor RadioButton15 (Marítimo) starts checked, so both report
    ''' Checked = False until the user picks one.
    ''' </summary>
    Friend WithEvents RadioButton14 As RadioButton
    Friend WithEvents RadioButton15 As RadioButton
    Friend WithEvents TextBox25 As TextBox
    Friend WithEvents Label17 As Label
    Friend WithEvents TextBox9 As TextBox
    Friend WithEvents Label1 As Label
    ''' <summary>
    ''' TextBox1 sits beside "Dimensiones (mm)" and TextBox10 beside "Volumen (m³)". Both are placed
    ''' outside the bulto group and apart from its per-dimension boxes.
    ''' </summary>
    Friend WithEvents TextBox1 As TextBox
    Friend WithEvents Label4 As Label
    Friend WithEvents Button1 As Button
    Friend WithEvents ComboBoxAsuntoDatosGenerales As ComboBox
    Friend WithEvents LabelAsuntoDatosGenerales As Label
    Friend WithEvents TextBox2 As TextBox
    Friend WithEvents Label2 As Label
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents TextBox10 As TextBox
    Friend WithEvents Label3 As Label
    ''' <summary>
    ''' Button3 shows "+" and sits in GroupBox9 with the asunto combo and the percentage box
    ''' TextBox2, all inside GroupBox1 "Reparto del coste por asunto".
    ''' </summary>
    Friend WithEvents Button3 As Button
    Friend WithEvents DataGridView1 As DataGridView
    Friend WithEvents GroupBox2 As GroupBox
    Friend WithEvents GroupBox6 As GroupBox
    ''' <summary>
    ''' GroupBox3, GroupBox6, GroupBox14 and GroupBox15 sit at x = 0 inside GroupBox2. A price box's
    ''' X inside them therefore equals the X of the time label above it: 113 is 08:30, 188 is 10:00,
    ''' 263 is 12:00, 338 is 13:30, 413 is 14:00, 488 is 19:00 and 563 is "19:00 E_Concert".
    ''' </summary>
    Friend WithEvents GroupBox3 As GroupBox
    Friend WithEvents Label11 As Label
    Friend WithEvents Label12 As Label
    Friend WithEvents Label13 As Label
    Friend WithEvents Label14 As Label
    Friend WithEvents Label20 As Label
    Friend WithEvents Label10 As Label
    Friend WithEvents Label21 As Label
    Friend WithEvents Label22 As Label
    Friend WithEvents Label9 As Label
    Friend WithEvents Label23 As Label
    Friend WithEvents Label8 As Label
    Friend WithEvents Label7 As Label
    Friend WithEvents Label6 As Label
    Friend WithEvents Label5 As Label
    Friend WithEvents Label15 As Label
    Friend WithEvents Label27 As Label
    Friend WithEvents Label29 As Label
    Friend WithEvents Label30 As Label
    Friend WithEvents Label31 As Label
    Friend WithEvents Label32 As Label
    Friend WithEvents GroupBox7 As GroupBox
    Friend WithEvents Label19 As Label
    Friend WithEvents Label18 As Label
    Friend WithEvents Label16 As Label
    ''' <summary>
    ''' In the MRW group the box numbers on a row run downward from left to right. For example, the
    ''' Total row goes from TextBox41 at X 113 to TextBox37 at X 488. No MRW box sits at X 338, so
    ''' MRW has no 13:30 column.
    ''' </summary>
    Friend WithEvents TextBox37 As TextBox
    Friend WithEvents TextBox38 As TextBox
    Friend WithEvents TextBox39 As TextBox
    Friend WithEvents TextBox40 As TextBox
    Friend WithEvents TextBox41 As TextBox
    Friend WithEvents TextBox32 As TextBox
    Friend WithEvents TextBox33 As TextBox
    Friend WithEvents TextBox34 As TextBox
    Friend WithEvents TextBox35 As TextBox
    Friend WithEvents TextBox36 As TextBox
    Friend WithEvents TextBox27 As TextBox
    Friend WithEvents TextBox28 As TextBox
    Friend WithEvents TextBox29 As TextBox
    Friend WithEvents TextBox30 As TextBox
    ''' <summary>
    ''' TextBox27 to TextBox31, the MRW Aéreo/Marítimo row, start disabled. So do TextBox43, 50, 55
    ''' and 60 in the SEUR group and TextBox76, 90, 95 and 100 in the carrier-cost group.
    ''' </summary>
    Friend WithEvents TextBox31 As TextBox
    Friend WithEvents TextBox21 As TextBox
    Friend WithEvents TextBox22 As TextBox
    Friend WithEvents TextBox23 As TextBox
    Friend WithEvents TextBox24 As TextBox
    Friend WithEvents TextBox26 As TextBox
    Friend WithEvents TextBox16 As TextBox
    Friend WithEvents TextBox17 As TextBox
    Friend WithEvents TextBox18 As TextBox
    Friend WithEvents TextBox19 As TextBox
    Friend WithEvents TextBox20 As TextBox
    Friend WithEvents TextBox15 As TextBox
    Friend WithEvents TextBox14 As TextBox
    Friend WithEvents TextBox13 As TextBox
    Friend WithEvents TextBox12 As TextBox
    Friend WithEvents TextBox11 As TextBox
    Friend WithEvents TextBox80 As TextBox
    Friend WithEvents TextBox76 As TextBox
    Friend WithEvents TextBox77 As TextBox
    Friend WithEvents TextBox78 As TextBox
    Friend WithEvents TextBox79 As TextBox
    Friend WithEvents TextBox65 As TextBox
    Friend WithEvents TextBox70 As TextBox
    Friend WithEvents TextBox74 As TextBox
    Friend WithEvents TextBox75 As TextBox
    Friend WithEvents TextBox43 As TextBox
    Friend WithEvents TextBox50 As TextBox
    Friend WithEvents TextBox55 As TextBox
    ''' <summary>
    ''' SEUR boxes sit only at X 113, 188, 338 and 488, so its columns are 08:30, 10:00, 13:30 and
    ''' 19:00.
    ''' </summary>
    Friend WithEvents TextBox60 As TextBox
    Friend WithEvents TextBox42 As TextBox
    Friend WithEvents TextBox44 As TextBox
    Friend WithEvents TextBox47 As TextBox
    Friend WithEvents TextBox48 As TextBox
    Friend WithEvents TextBox49 As TextBox
    Friend WithEvents TextBox51 As TextBox
    Friend WithEvents TextBox52 As TextBox
    Friend WithEvents TextBox53 As TextBox
    Friend WithEvents TextBox54 As TextBox
    Friend WithEvents TextBox56 As TextBox
    Friend WithEvents TextBox57 As TextBox
    Friend WithEvents TextBox58 As TextBox
    Friend WithEvents TextBox59 As TextBox
    Friend WithEvents TextBox61 As TextBox
    Friend WithEvents TextBox62 As TextBox
    Friend WithEvents TextBox63 As TextBox
    Friend WithEvents TextBox64 As TextBox
    Friend WithEvents TextBox66 As TextBox
    Friend WithEvents TextBox67 As TextBox
    Friend WithEvents TextBox68 As TextBox
    Friend WithEvents TextBox69 As TextBox
    Friend WithEvents TextBox71 As TextBox
    Friend WithEvents TextBox72 As TextBox
    Friend WithEvents TextBox73 As TextBox
    Friend WithEvents Label25 As Label
    Friend WithEvents Label24 As Label
    Friend WithEvents ComboBox2 As ComboBox
    Friend WithEvents ComboBox1 As ComboBox
    Friend WithEvents Label33 As Label
    Friend WithEvents Label34 As Label
    ''' <summary>
    ''' Button2, "Quitar aéreo/marítimo", starts disabled.
    ''' </summary>
    Friend WithEvents Button2 As Button
    ''' <summary>
    ''' GroupBox8 ("Contenedor") starts disabled, which also disables its four radios and two check
    ''' boxes. CheckBox3 and CheckBox4 are additionally disabled on their own, so enabling only the
    ''' group still leaves those two off.
    ''' </summary>
    Friend WithEvents GroupBox8 As GroupBox
    Friend WithEvents RadioButton8 As RadioButton
    Friend WithEvents RadioButton7 As RadioButton
    Friend WithEvents RadioButton2 As RadioButton
    Friend WithEvents RadioButton1 As RadioButton
    Friend WithEvents TextBox81 As TextBox
    Friend WithEvents Label35 As Label
    Friend WithEvents Label36 As Label
    Friend WithEvents TextBox82 As TextBox
    Friend WithEvents TextBox83 As TextBox
    Friend WithEvents TextBox84 As TextBox
    Friend WithEvents TextBox85 As TextBox
    Friend WithEvents CheckBox3 As CheckBox
    ''' <summary>
    ''' GroupBox9 has empty text and sits inside GroupBox1, holding the asunto, percentage and "+"
    ''' row.
    ''' </summary>
    Friend WithEvents GroupBox9 As GroupBox
    Friend WithEvents TextBox86 As TextBox
    Friend WithEvents Label37 As Label
    Friend WithEvents Button5 As Button
    ''' <summary>
    ''' DoWork runs on a pool thread, so its handler must not touch the form's controls.
    ''' ProgressChanged and RunWorkerCompleted run back on the UI thread when RunWorkerAsync was
    ''' called from it, so control updates belong there.
    ''' </summary>
    Friend WithEvents BackgroundWorker1 As System.ComponentModel.BackgroundWorker
    ''' <summary>
    ''' Button6 and Button7 start invisible and keep their default text.
    ''' </summary>
    Friend WithEvents Button6 As Button
    Friend WithEvents GroupBoxClasificacionEnvioAsuntoDatosGenerales As GroupBox
    Friend WithEvents RadioButtonEnvioClienteDatosGenerales As RadioButton
    Friend WithEvents RadioButtonMaterialesDatosGenerales As RadioButton
    Friend WithEvents RadioButtonCorrespondenciaAsuntoDatosGenerales As RadioButton
    Friend WithEvents RadioButtonHerramientasAsuntoDatosGenerales As RadioButton
    ''' <summary>
    ''' "Contenedor propio" starts disabled, as does TextBox106 placed beside it.
    ''' </summary>
    Friend WithEvents CheckBox2 As CheckBox
    Friend WithEvents Label38 As Label
    ''' <summary>
    ''' Declaration order of these fields has no effect on the order in which the columns appear in
    ''' DataGridView1.
    ''' </summary>
    Friend WithEvents Column1 As DataGridViewCheckBoxColumn
    Friend WithEvents Column2 As DataGridViewTextBoxColumn
    ''' <summary>
    ''' Column19, "Clasificación", is at index 2 of the grid, right after Column2, while Column3,
    ''' "Largo", is at index 5.
    ''' </summary>
    Friend WithEvents Column19 As DataGridViewTextBoxColumn
    Friend WithEvents Column17 As DataGridViewTextBoxColumn
    Friend WithEvents Column18 As DataGridViewTextBoxColumn
    Friend WithEvents Column3 As DataGridViewTextBoxColumn
    Friend WithEvents Column4 As DataGridViewTextBoxColumn
    Friend WithEvents Column5 As DataGridViewTextBoxColumn
    Friend WithEvents Column6 As DataGridViewTextBoxColumn
    Friend WithEvents Column7 As DataGridViewTextBoxColumn
    Friend WithEvents Column11 As DataGridViewTextBoxColumn
    Friend WithEvents Column8 As DataGridViewTextBoxColumn
    Friend WithEvents Column9 As DataGridViewTextBoxColumn
    Friend WithEvents Column10 As DataGridViewTextBoxColumn
    Friend WithEvents Column15 As DataGridViewTextBoxColumn
    Friend WithEvents Column12 As DataGridViewTextBoxColumn
    Friend WithEvents Column13 As DataGridViewTextBoxColumn
    Friend WithEvents Column14 As DataGridViewTextBoxColumn
    ''' <summary>
    ''' Column16, "Id bulto", is at index 18, and Column20, "Persona destino", is at index 19, the
    ''' last of twenty columns.
    ''' </summary>
    Friend WithEvents Column16 As DataGridViewTextBoxColumn
    Friend WithEvents Column20 As DataGridViewTextBoxColumn
    Friend WithEvents Button7 As Button
    Friend WithEvents Label40 As Label
    Friend WithEvents ComboBox5 As ComboBox
    Friend WithEvents Label39 As Label
    Friend WithEvents ComboBox4 As ComboBox
    Friend WithEvents CheckBox4 As CheckBox
    Friend WithEvents GroupBox11 As GroupBox
    Friend WithEvents Label42 As Label
    Friend WithEvents Label41 As Label
    Friend WithEvents TextBox88 As TextBox
    Friend WithEvents TextBox87 As TextBox
    ''' <summary>
    ''' The picker shows the Short date format. No Value is set here, so it starts at the moment the
    ''' control was created.
    ''' </summary>
    Friend WithEvents DateTimePicker1 As DateTimePicker
    ''' <summary>
    ''' In GroupBox7 each combo heads a column at X 150, 250, 350 or 450. The boxes below it give
    ''' that column's precio base, disponibilidad, suplemento, aéreo/marítimo and total; for X 150
    ''' these are TextBox79, 78, 77, 76 and 80.
    ''' </summary>
    Friend WithEvents ComboBox9 As ComboBox
    Friend WithEvents ComboBox8 As ComboBox
    Friend WithEvents ComboBox7 As ComboBox
    Friend WithEvents ComboBox6 As ComboBox
    Friend WithEvents TextBox99 As TextBox
    Friend WithEvents TextBox100 As TextBox
    Friend WithEvents TextBox101 As TextBox
    Friend WithEvents TextBox102 As TextBox
    Friend WithEvents TextBox103 As TextBox
    Friend WithEvents TextBox94 As TextBox
    Friend WithEvents TextBox95 As TextBox
    Friend WithEvents TextBox96 As TextBox
    Friend WithEvents TextBox97 As TextBox
    Friend WithEvents TextBox98 As TextBox
    Friend WithEvents TextBox89 As TextBox
    Friend WithEvents TextBox90 As TextBox
    Friend WithEvents TextBox91 As TextBox
    Friend WithEvents TextBox92 As TextBox
    Friend WithEvents TextBox93 As TextBox
    Friend WithEvents TextBox104 As TextBox
    Friend WithEvents Label43 As Label
    Friend WithEvents Button8 As Button
    Friend WithEvents GroupBox12 As GroupBox
    Friend WithEvents Label45 As Label
    Friend WithEvents TextBox105 As TextBox
    Friend WithEvents Label44 As Label
    ''' <summary>
    ''' Label46 is bold and empty at start, and it is the slot placed after the "Transporte:" label.
    ''' </summary>
    Friend WithEvents Label46 As Label
    Friend WithEvents ComboBox3 As ComboBox
    Friend WithEvents Button9 As Button
    Friend WithEvents Label47 As Label
    Friend WithEvents TextBox106 As TextBox
    Friend WithEvents ButtonSubir As Button
    ''' <summary>
    ''' MultiExtended lets the user select several items with Shift and Ctrl, so code acting on the
    ''' selection has to read SelectedItems or SelectedIndices rather than a single SelectedIndex.
    ''' </summary>
    Friend WithEvents ListBox1 As ListBox
    ''' <summary>
    ''' Multiselect is on, so the chosen paths come back in FileNames, while FileName holds only the
    ''' first of them.
    ''' </summary>
    Friend WithEvents OpenFileDialog1 As OpenFileDialog
    Friend WithEvents ButtonQuitar As Button
    Friend WithEvents ButtonAñadir As Button
    Friend WithEvents GroupBox13 As GroupBox
    Friend WithEvents Button10 As Button
    Friend WithEvents Button11 As Button
    Friend WithEvents Button12 As Button
    Friend WithEvents Button13 As Button
    Friend WithEvents Button14 As Button
    Friend WithEvents Button15 As Button
    Friend WithEvents GroupBox15 As GroupBox
    ''' <summary>
    ''' NACEX boxes sit at X 188, 263 and 488 (10:00, 12:00, 19:00). The TNT group adds X 563, the
    ''' "19:00 E_Concert" column.
    ''' </summary>
    Friend WithEvents GroupBox14 As GroupBox
    Friend WithEvents Label49 As Label
    Friend WithEvents TextBox111 As TextBox
    Friend WithEvents TextBox112 As TextBox
    Friend WithEvents TextBox113 As TextBox
    Friend WithEvents Label48 As Label
    Friend WithEvents TextBox107 As TextBox
    Friend WithEvents TextBox108 As TextBox
    Friend WithEvents TextBox109 As TextBox
    Friend WithEvents Button16 As Button
    Friend WithEvents CheckBox5 As CheckBox
    Friend WithEvents TextBox115 As TextBox
    Friend WithEvents TextBox116 As TextBox
    Friend WithEvents TextBox117 As TextBox
    Friend WithEvents Label50 As Label
    Friend WithEvents Label53 As Label
    Friend WithEvents TextBox122 As TextBox
    Friend WithEvents TextBox123 As TextBox
    Friend WithEvents TextBox124 As TextBox
    Friend WithEvents Label52 As Label
    Friend WithEvents TextBox119 As TextBox
    Friend WithEvents TextBox120 As TextBox
    Friend WithEvents TextBox121 As TextBox
    Friend WithEvents TextBox110 As TextBox
    Friend WithEvents TextBox114 As TextBox
    Friend WithEvents TextBox118 As TextBox
    Friend WithEvents Label51 As Label
    Friend WithEvents Label54 As Label
    Friend WithEvents TextBox125 As TextBox
    Friend WithEvents TextBox126 As TextBox
    Friend WithEvents TextBox127 As TextBox
    Friend WithEvents Label55 As Label
    Friend WithEvents TextBox128 As TextBox
    Friend WithEvents TextBox129 As TextBox
    Friend WithEvents TextBox130 As TextBox
    Friend WithEvents TextBox131 As TextBox

    ''' <summary>
    ''' The constructor creates one instance per form.
    ''' </summary>
    Private cnx As Conexion
    ''' <summary>
    ''' A reader kept in a field holds its connection busy: MySql.Data allows one open reader per
    ''' connection, so this one must be closed before that connection runs any other command.
    ''' </summary>
    Private lect As MySqlDataReader
    Private funciones As Funciones
    ''' <summary>
    ''' Each Bultos builds its own FormPortes in the constructor, so this field does not share an
    ''' instance between forms.
    ''' </summary>
    Private formportes As FormPortes
    ''' <summary>
    ''' String concatenation creates a new string each time, so building a long value here in a loop
    ''' copies the whole text on every step.
    ''' </summary>
    Private tablahtml As String
    ''' <summary>
    ''' Each of these DataTable fields is Nothing until assigned, so reading Rows before assignment
    ''' throws.
    ''' </summary>
    Private tablaemail As DataTable
    ''' <summary>
    ''' All seven email tables are created in the constructor, so after construction they are
    ''' non-null but have no columns and no rows.
    ''' </summary>
    Private tablaemailorigen As DataTable
    Private tablaemaildestino As DataTable
    Private tablaemailestados As DataTable
    Private tablaemailgenerales As DataTable
    Private tablaemailcontorigen As DataTable
    Private tablaemailcontdestino As DataTable
    ''' <summary>
    ''' None of the four zona_envio strings is set in the constructor, so they stay Nothing until
    ''' other code assigns them.
    ''' </summary>
    Private zona_envio_mrw As String
    Private zona_envio_seur As String
    Private zona_envio_nacex As String
    Private zona_envio_tnt As String
    ''' <summary>
    ''' Public, untyped and declared without an initializer: it stays Nothing until some code
    ''' assigns it, so readers must check for Nothing before iterating. Items come back as Object.
    ''' </summary>
    Public adjuntos As ArrayList
    ''' <summary>
    ''' Keys are unique: Add with a key already present throws, while assigning through the indexer
    ''' replaces the old value. Keys and values come back as Object and need a cast.
    ''' </summary>
    Public rel_nombre As Hashtable
    ''' <summary>
    ''' Starts at 0 until assigned, like posicion and incr_posicion below.
    ''' </summary>
    Private indice_control As Integer
    ''' <summary>
    ''' The constructor sets posicion to 65 and incr_posicion to 45, while indice_control keeps 0.
    ''' </summary>
    Private posicion As Integer
    Private incr_posicion As Integer
    ''' <summary>
    ''' tabla and tabla1 to tabla10 are all created empty in the constructor, as are tabla21 to
    ''' tabla23.
    ''' </summary>
    Private tabla As DataTable
    Private tabla1 As DataTable
    Private tabla2 As DataTable
    Private tabla3 As DataTable
    Private tabla4 As DataTable
    Private tabla5 As DataTable
    Private tabla6 As DataTable
    Private tabla7 As DataTable
    Private tabla8 As DataTable
    Private tabla9 As DataTable
    Private tabla10 As DataTable
    ''' <summary>
    ''' Plain fields without WithEvents, so no Handles clause can attach to these tooltips.
    ''' </summary>
    Private toolTip1 As ToolTip
    ''' <summary>
    ''' Unlike the tables, none of the three tooltips is created in the constructor, so all three
    ''' are Nothing after it.
    ''' </summary>
    Private toolTip2 As ToolTip
    Private toolTip3 As ToolTip
    Private asunto As String
    ''' <summary>
    ''' Integer and Long fields without initializers start at 0, so code that reads them cannot tell
    ''' an unset value from a stored 0.
    ''' </summary>
    Private idbulto As Integer
    Private nuevobulto As Integer
    Private agenciab As String
    Private serviciob As String
    Private agencia As String
    Private servicio As String
    Private tiponopaletizado As String
    ''' <summary>
    ''' These Public fields are plain fields with no setter, so any code holding the form can change
    ''' them at any time without validation. Values set before the form is shown are the ones its
    ''' own code will read.
    ''' </summary>
    Public bulto_espera As Integer
    ''' <summary>
    ''' These three ids are declared Long, wider than the Integer idbulto and bulto_espera fields.
    ''' </summary>
    Public origenbl_es As Long
    Public destinobl_es As Long
    Public nombre_d As Long
    ''' <summary>
    ''' Declared without an initializer, this holds the default Date value until assigned, not the
    ''' current date. Comparisons against it before assignment compare against that minimum value.
    ''' </summary>
    Public fecha_max As Date
    Public transportebl_es As String
    Private tabla21 As DataTable
    Private tabla22 As DataTable
    Private tabla23 As DataTable
    ''' <summary>
    ''' idportebl, revisionbl and rutabl are Integer, while the porte, revisión and ruta inputs
    ''' (TextBox45, TextBox46, TextBox86) hold text.
    ''' </summary>
    Public idportebl As Integer
    Public revisionbl As Integer
    Public rutabl As Integer
    ''' <summary>
    ''' With the = operator Visual Basic treats a Nothing string as equal to an empty one, so an
    ''' unset value and an empty value cannot be told apart that way.
    ''' </summary>
    Public _auth_id As String

    ''' <summary>
    ''' InitializeComponent has to run first, because it creates the controls and, by assigning the
    ''' WithEvents fields, attaches any Handles handlers. Everything after it builds only non-visual
    ''' objects.
    ''' </summary>
    Public Sub New()

        ' Llamada necesaria para el diseñador.
        InitializeComponent()

        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().
        cnx = New Conexion()
        funciones = New Funciones()
        formportes = New FormPortes()
        tabla = New DataTable()
        tabla1 = New DataTable()
        tabla2 = New DataTable()
        tabla3 = New DataTable()
        tabla4 = New DataTable()
        tabla5 = New DataTable()
        tabla6 = New DataTable()
        tabla7 = New DataTable()
        tabla8 = New DataTable()
        tabla9 = New DataTable()
        tabla10 = New DataTable()
        tabla21 = New DataTable()
        tabla22 = New DataTable()
        tabla23 = New DataTable()
        tablaemail = New DataTable()
        tablaemailorigen = New DataTable()
        tablaemaildestino = New DataTable()
        tablaemailestados = New DataTable()
        tablaemailgenerales = New DataTable()
        tablaemailcontorigen = New DataTable()
        tablaemailcontdestino = New DataTable()
        ' After this line adjuntos is an empty list rather than Nothing, until something reassigns
        ' it.
        adjuntos = New ArrayList()
        ' rel_nombre likewise starts as an empty table once the constructor returns.
        rel_nombre = New Hashtable()
        ' Order matters here: incr_posicion is set before posicion is computed, giving 20 + 45 =
        ' 65. With the two lines swapped, posicion would be 20 + 0 = 20.
        incr_posicion = 45
        posicion = 20 + incr_posicion

    End Sub
End Class
