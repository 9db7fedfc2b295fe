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

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets Handles clauses bind to these controls. Assigning a different control to one
    ''' of these fields moves its Handles handlers to the new control, and assigning Nothing
    ''' detaches them.
    ''' </summary>
    Friend WithEvents TextBox46 As TextBox
    Friend WithEvents Label28 As Label
    Friend WithEvents TextBox45 As TextBox
    Friend WithEvents Label26 As Label
    Friend WithEvents GroupBoxBultosDatosRecogida As GroupBox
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
    Friend WithEvents RadioButtonCajaBultos As RadioButton
    Friend WithEvents RadioButtonPaletBultos As RadioButton
    Friend WithEvents TextBox3 As TextBox
    Friend WithEvents LabelCantidadBultos As Label
    Friend WithEvents Button4 As Button
    Friend WithEvents GroupBox4 As GroupBox
    Friend WithEvents RadioButton3 As RadioButton
    Friend WithEvents RadioButton4 As RadioButton
    Friend WithEvents CheckBox1 As CheckBox
    Friend WithEvents GroupBox5 As GroupBox
    Friend WithEvents RadioButton5 As RadioButton
    Friend WithEvents RadioButton6 As RadioButton
    Friend WithEvents GroupBox10 As GroupBox
    Friend WithEvents RadioButton14 As RadioButton
    Friend WithEvents RadioButton15 As RadioButton
    Friend WithEvents TextBox25 As TextBox
    Friend WithEvents Label17 As Label
    Friend WithEvents TextBox9 As TextBox
    Friend WithEvents Label1 As Label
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
    Friend WithEvents Button3 As Button
    Friend WithEvents DataGridView1 As DataGridView
    Friend WithEvents GroupBox2 As GroupBox
    Friend WithEvents GroupBox6 As GroupBox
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
    Friend WithEvents Button2 As Button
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
    Friend WithEvents Button6 As Button
    Friend WithEvents GroupBoxClasificacionEnvioAsuntoDatosGenerales As GroupBox
    Friend WithEvents RadioButtonEnvioClienteDatosGenerales As RadioButton
    Friend WithEvents RadioButtonMaterialesDatosGenerales As RadioButton
    Friend WithEvents RadioButtonCorrespondenciaAsuntoDatosGenerales As RadioButton
    Friend WithEvents RadioButtonHerramientasAsuntoDatosGenerales As RadioButton
    Friend WithEvents CheckBox2 As CheckBox
    Friend WithEvents Label38 As Label
    ''' <summary>
    ''' Declaration order of these fields has no effect on the order in which the columns appear in
    ''' DataGridView1.
    ''' </summary>
    Friend WithEvents Column1 As DataGridViewCheckBoxColumn
    Friend WithEvents Column2 As DataGridViewTextBoxColumn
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
    Friend WithEvents DateTimePicker1 As DateTimePicker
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
    Friend WithEvents Label46 As Label
    Friend WithEvents ComboBox3 As ComboBox
    Friend WithEvents Button9 As Button
    Friend WithEvents Label47 As Label
    Friend WithEvents TextBox106 As TextBox
    Friend WithEvents ButtonSubir As Button
    Friend WithEvents ListBox1 As ListBox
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

    Private cnx As Conexion
    ''' <summary>
    ''' A reader kept in a field holds its connection busy: MySql.Data allows one open reader per
    ''' connection, so this one must be closed before that connection runs any other command.
    ''' </summary>
    Private lect As MySqlDataReader
    Private funciones As Funciones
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
    Private tablaemailorigen As DataTable
    Private tablaemaildestino As DataTable
    Private tablaemailestados As DataTable
    Private tablaemailgenerales As DataTable
    Private tablaemailcontorigen As DataTable
    Private tablaemailcontdestino As DataTable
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
    Private posicion As Integer
    Private incr_posicion As Integer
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
    Private xx As String
    Private tiponopaletizado As String
    ''' <summary>
    ''' These Public fields are plain fields with no setter, so any code holding the form can change
    ''' them at any time without validation. Values set before the form is shown are the ones its
    ''' own code will read.
    ''' </summary>
    Public bulto_espera As Integer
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
    Public idportebl As Integer
    Public revisionbl As Integer
    Public rutabl As Integer
    ''' <summary>
    ''' With the = operator Visual Basic treats a Nothing string as equal to an empty one, so an
    ''' unset value and an empty value cannot be told apart that way.
    ''' </summary>
    Public _auth_id As String
End Class
