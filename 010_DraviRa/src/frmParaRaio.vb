<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend Class frmParaRaio
    Inherits System.Windows.Forms.Form

#Region "Código gerado pelo Windows Form Designer "
    ''' <summary>
    ''' Holds the form's non-control components; disposing the container disposes each component
    ''' added to it, so a component created with this container as its owner need not be disposed on
    ''' its own.
    ''' </summary>
    Private components As System.ComponentModel.IContainer
    ''' <summary>
    ''' Public, unlike the Friend controls, but the class itself is Friend, so this is still
    ''' reachable only from inside this assembly.
    ''' </summary>
    Public ToolTip1 As System.Windows.Forms.ToolTip
    ''' <summary>
    ''' Each WithEvents field is backed by a property. Assigning a new control moves any
    ''' Handles-clause handlers from the old control to the new one, and setting the field to
    ''' Nothing detaches them. The _Label11_ fields are independent Labels with no array linking
    ''' them, so code that walks them must name each field.
    ''' </summary>
    Friend WithEvents _Label11_16 As System.Windows.Forms.Label
    Friend WithEvents _Label11_15 As System.Windows.Forms.Label
    Friend WithEvents _Label11_14 As System.Windows.Forms.Label
    Friend WithEvents _Label11_13 As System.Windows.Forms.Label
    ''' <summary>
    ''' Image11 and Image10 are PictureBox controls, as are the other Image fields, so they expose
    ''' Image and SizeMode, unlike the fields named Pic or Picture.
    ''' </summary>
    Friend WithEvents Image11 As System.Windows.Forms.PictureBox
    Friend WithEvents Image10 As System.Windows.Forms.PictureBox
    Friend WithEvents _Label11_12 As System.Windows.Forms.Label
    Friend WithEvents Label115 As System.Windows.Forms.Label
    Friend WithEvents _Label11_3 As System.Windows.Forms.Label
    ''' <summary>
    ''' PicDetalhe is a Panel, not a PictureBox, so it has no Image property. A picture can appear
    ''' on it only through BackgroundImage, child controls or drawing in its Paint event.
    ''' </summary>
    Friend WithEvents PicDetalhe As System.Windows.Forms.Panel
    ''' <summary>
    ''' Windows Forms timers raise Tick on the UI thread. Tick handlers may touch these controls
    ''' directly, but the form does not respond while a handler runs.
    ''' </summary>
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    ''' <summary>
    ''' Frame5 is a GroupBox, so setting its Enabled to False disables every control inside it and
    ''' setting Visible to False hides them. A child can be switched off through its frame without
    ''' touching the child itself.
    ''' </summary>
    Friend WithEvents Frame5 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' Each TextBox's Text is a String, so using it as a number needs a conversion. A conversion
    ''' such as CDbl throws on text that is not numeric rather than returning zero.
    ''' </summary>
    Friend WithEvents txtCap2_PredioCom As System.Windows.Forms.TextBox
    Friend WithEvents txtCap1_PredioCom As System.Windows.Forms.TextBox
    ''' <summary>
    ''' The fields ending in _PredioComFora are separate TextBoxes from the matching _PredioCom
    ''' ones, so txtNroCaptor_Frank_PredioComFora and txtNroCaptor_Frank_PredioCom hold independent
    ''' values.
    ''' </summary>
    Friend WithEvents txtNroCaptor_Frank_PredioComFora As System.Windows.Forms.TextBox
    ''' <summary>
    ''' txtC2_PredioCom is a different control from txtC2, declared further down. The same holds for
    ''' txtR2_PredioCom and txtR2 and for txtDistC_PredioCom and txtDistC, so reading or writing the
    ''' wrong name leaves the intended input untouched.
    ''' </summary>
    Friend WithEvents txtC2_PredioCom As System.Windows.Forms.TextBox
    Friend WithEvents txtC1_PredioCom As System.Windows.Forms.TextBox
    Friend WithEvents txtNroCaptor_Frank_PredioCom As System.Windows.Forms.TextBox
    Friend WithEvents Label112 As System.Windows.Forms.Label
    Friend WithEvents Label74 As System.Windows.Forms.Label
    Friend WithEvents Label73 As System.Windows.Forms.Label
    Friend WithEvents Label60 As System.Windows.Forms.Label
    Friend WithEvents Label59 As System.Windows.Forms.Label
    Friend WithEvents Label58 As System.Windows.Forms.Label
    Friend WithEvents Label57 As System.Windows.Forms.Label
    ''' <summary>
    ''' Picture7 is a Panel, as are Picture2 through Picture6. Like PicDetalhe, none of them has an
    ''' Image property.
    ''' </summary>
    Friend WithEvents Picture7 As System.Windows.Forms.Panel
    Friend WithEvents txtAng_PredioCom As System.Windows.Forms.TextBox
    Friend WithEvents Text9 As System.Windows.Forms.TextBox
    Friend WithEvents Text8 As System.Windows.Forms.TextBox
    Friend WithEvents Label72 As System.Windows.Forms.Label
    Friend WithEvents Label65 As System.Windows.Forms.Label
    Friend WithEvents Label71 As System.Windows.Forms.Label
    Friend WithEvents Label66 As System.Windows.Forms.Label
    Friend WithEvents _Label11_6 As System.Windows.Forms.Label
    Friend WithEvents Label63 As System.Windows.Forms.Label
    Friend WithEvents Label62 As System.Windows.Forms.Label
    Friend WithEvents Label61 As System.Windows.Forms.Label
    Friend WithEvents Image7 As System.Windows.Forms.PictureBox
    ''' <summary>
    ''' Frame7, Frame6, Frame3, Frame2, Frame1 and GroupBox1 are also GroupBoxes, with the same
    ''' effect on their children when they are disabled or hidden.
    ''' </summary>
    Friend WithEvents Frame7 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' txtAlt2_Eletro_PredioCom and txtAlt_Eletro_PredioCom differ only by the 2 in their names, so
    ''' a slip between them reads the other box's value without any error.
    ''' </summary>
    Friend WithEvents txtAlt2_Eletro_PredioCom As System.Windows.Forms.TextBox
    Friend WithEvents txtAlt_Eletro_PredioCom As System.Windows.Forms.TextBox
    Friend WithEvents txtNroCaptor_Eletro_PredioComFora As System.Windows.Forms.TextBox
    Friend WithEvents txtR2_PredioCom As System.Windows.Forms.TextBox
    Friend WithEvents txtNroCaptor_Eletro_PredioCom As System.Windows.Forms.TextBox
    Friend WithEvents txtR1_PredioCom As System.Windows.Forms.TextBox
    Friend WithEvents Text4 As System.Windows.Forms.TextBox
    Friend WithEvents Text3 As System.Windows.Forms.TextBox
    Friend WithEvents Label113 As System.Windows.Forms.Label
    Friend WithEvents Label104 As System.Windows.Forms.Label
    Friend WithEvents Label103 As System.Windows.Forms.Label
    Friend WithEvents Label50 As System.Windows.Forms.Label
    Friend WithEvents Label49 As System.Windows.Forms.Label
    Friend WithEvents Label48 As System.Windows.Forms.Label
    Friend WithEvents Label47 As System.Windows.Forms.Label
    Friend WithEvents Label46 As System.Windows.Forms.Label
    Friend WithEvents Label45 As System.Windows.Forms.Label
    Friend WithEvents Label44 As System.Windows.Forms.Label
    Friend WithEvents Label43 As System.Windows.Forms.Label
    Friend WithEvents Picture6 As System.Windows.Forms.Panel
    Friend WithEvents txtRaioE_PredioCom As System.Windows.Forms.TextBox
    Friend WithEvents txtDistC_PredioCom As System.Windows.Forms.TextBox
    Friend WithEvents Label51 As System.Windows.Forms.Label
    Friend WithEvents Image9 As System.Windows.Forms.PictureBox
    Friend WithEvents Label75 As System.Windows.Forms.Label
    Friend WithEvents Label53 As System.Windows.Forms.Label
    Friend WithEvents Label56 As System.Windows.Forms.Label
    Friend WithEvents Label54 As System.Windows.Forms.Label
    Friend WithEvents Label52 As System.Windows.Forms.Label
    Friend WithEvents _Label11_2 As System.Windows.Forms.Label
    Friend WithEvents _Label11_1 As System.Windows.Forms.Label
    Friend WithEvents Frame6 As System.Windows.Forms.GroupBox
    Friend WithEvents PicPredioCom As System.Windows.Forms.Panel
    ''' <summary>
    ''' txtLargMalha and txtCompMalha are separate TextBoxes from txtLargFaraday and txtCompFaraday
    ''' below, and each pair is read on its own.
    ''' </summary>
    Friend WithEvents txtLargMalha As System.Windows.Forms.TextBox
    Friend WithEvents txtCompMalha As System.Windows.Forms.TextBox
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents Picture3 As System.Windows.Forms.Panel
    Friend WithEvents txtLargFaraday As System.Windows.Forms.TextBox
    Friend WithEvents txtCompFaraday As System.Windows.Forms.TextBox
    Friend WithEvents Label42 As System.Windows.Forms.Label
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents Picture4 As System.Windows.Forms.Panel
    Friend WithEvents txtRaioF As System.Windows.Forms.TextBox
    Friend WithEvents txtLargura As System.Windows.Forms.TextBox
    Friend WithEvents _Label11_9 As System.Windows.Forms.Label
    Friend WithEvents _Label11_10 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Image4 As System.Windows.Forms.PictureBox
    Friend WithEvents Frame3 As System.Windows.Forms.GroupBox
    Friend WithEvents Text2 As System.Windows.Forms.TextBox
    Friend WithEvents Text1 As System.Windows.Forms.TextBox
    Friend WithEvents Label107 As System.Windows.Forms.Label
    Friend WithEvents Label105 As System.Windows.Forms.Label
    Friend WithEvents Label78 As System.Windows.Forms.Label
    Friend WithEvents Label77 As System.Windows.Forms.Label
    Friend WithEvents Label76 As System.Windows.Forms.Label
    ''' <summary>
    ''' PicRes_Eletro and PicRes_Frankling are Panels. Frankling is spelled differently from
    ''' lblFranklin and from the Frank in txtNroCaptor_Frank_PredioCom, so each must be referred to
    ''' exactly as declared.
    ''' </summary>
    Friend WithEvents PicRes_Eletro As System.Windows.Forms.Panel
    Friend WithEvents txtNroCaptorLarg_Eletro As System.Windows.Forms.TextBox
    Friend WithEvents txtR3 As System.Windows.Forms.TextBox
    Friend WithEvents txtR2 As System.Windows.Forms.TextBox
    Friend WithEvents Label111 As System.Windows.Forms.Label
    Friend WithEvents Label41 As System.Windows.Forms.Label
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Picture5 As System.Windows.Forms.Panel
    Friend WithEvents txtDistC As System.Windows.Forms.TextBox
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Image2 As System.Windows.Forms.PictureBox
    Friend WithEvents _Label11_5 As System.Windows.Forms.Label
    Friend WithEvents _Label11_4 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents _Label11_8 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Frame2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label109 As System.Windows.Forms.Label
    Friend WithEvents PicRes_Frankling As System.Windows.Forms.Panel
    Friend WithEvents txtC3 As System.Windows.Forms.TextBox
    Friend WithEvents txtC2 As System.Windows.Forms.TextBox
    Friend WithEvents Label110 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Picture2 As System.Windows.Forms.Panel
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents _Label11_0 As System.Windows.Forms.Label
    Friend WithEvents _Label11_7 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Image3 As System.Windows.Forms.PictureBox
    Friend WithEvents Frame1 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' lblGaiola is a Label, so the user cannot edit it. Its Text changes only when code sets it.
    ''' </summary>
    Friend WithEvents lblGaiola As System.Windows.Forms.Label
    Friend WithEvents PicGeral As System.Windows.Forms.Panel
    Friend WithEvents Image1 As System.Windows.Forms.PictureBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    ''' <summary>
    ''' For cboPlano, cboMat and cboNivel, SelectedIndex is -1 while no item is selected, so code
    ''' indexing Items with it must check for -1 first. When DropDownStyle allows editing, Text can
    ''' also hold typed text that is not in Items.
    ''' </summary>
    Friend WithEvents cboPlano As System.Windows.Forms.ComboBox
    Friend WithEvents cboMat As System.Windows.Forms.ComboBox
    Friend WithEvents cboNivel As System.Windows.Forms.ComboBox
    ''' <summary>
    ''' Each Button raises Click on the UI thread, and the form stops responding while a Click
    ''' handler runs. A handler wired through Handles stays attached only while the field refers to
    ''' the same Button.
    ''' </summary>
    Friend WithEvents CommandButton5 As System.Windows.Forms.Button
    Friend WithEvents CommandButton4 As System.Windows.Forms.Button
    Friend WithEvents CommandButton16 As System.Windows.Forms.Button
    Friend WithEvents CommandButton7 As System.Windows.Forms.Button
    Friend WithEvents CommandButton13 As System.Windows.Forms.Button
    Friend WithEvents CommandButton15 As System.Windows.Forms.Button
    Friend WithEvents CommandButton10 As System.Windows.Forms.Button
    Friend WithEvents CommandButton14 As System.Windows.Forms.Button
    Friend WithEvents CommandButton11 As System.Windows.Forms.Button
    Friend WithEvents CommandButton12 As System.Windows.Forms.Button
    Friend WithEvents cmdHelp As System.Windows.Forms.Button
    Friend WithEvents CommandButton2 As System.Windows.Forms.Button
    Friend WithEvents CommandButton8 As System.Windows.Forms.Button
    Friend WithEvents btnDescidas As System.Windows.Forms.Button
    Friend WithEvents btnCalculate As System.Windows.Forms.Button
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents CommandButton9 As System.Windows.Forms.Button
    Friend WithEvents c2 As System.Windows.Forms.Button
    ''' <summary>
    ''' Despite the txt prefix shared with the TextBox fields, this is a ComboBox. Code using it
    ''' works with ComboBox members such as SelectedIndex and Items, not TextBox members.
    ''' </summary>
    Friend WithEvents txtTPlano As System.Windows.Forms.ComboBox
    Friend WithEvents lblFranklin As System.Windows.Forms.Label
    Friend WithEvents lblObsTipo As System.Windows.Forms.Label
    Friend WithEvents lblFar2 As System.Windows.Forms.Label
    Friend WithEvents lblFar1 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' lblR1 to lblR3 and lblResR1 to lblResR3 are plain Labels. Their Text is a String, so a value
    ''' shown in them has to be converted to text and converted back before it is reused in
    ''' arithmetic.
    ''' </summary>
    Friend WithEvents lblR1 As System.Windows.Forms.Label
    Friend WithEvents lblR3 As System.Windows.Forms.Label
    Friend WithEvents lblR2 As System.Windows.Forms.Label
    Friend WithEvents lblResR3 As System.Windows.Forms.Label
    Friend WithEvents lblResR2 As System.Windows.Forms.Label
    Friend WithEvents lblResR1 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    ''' <summary>
    ''' Label11 is a Label of its own, separate from the _Label11_ fields, and does not contain or
    ''' index them.
    ''' </summary>
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents btnDPS As System.Windows.Forms.Button
    Friend WithEvents btnCaptor As System.Windows.Forms.Button
    ''' <summary>
    ''' pnlCaptor is a Panel. Setting its Visible to False hides any child controls placed in it
    ''' along with it.
    ''' </summary>
    Friend WithEvents pnlCaptor As System.Windows.Forms.Panel
    ''' <summary>
    ''' lstCaptor's SelectedIndex is -1 and its SelectedItem is Nothing while no entry is selected.
    ''' Items holds Objects, so reading an entry as text needs ToString or a conversion.
    ''' </summary>
    Friend WithEvents lstCaptor As System.Windows.Forms.ListBox
    Friend WithEvents Label55 As System.Windows.Forms.Label
    ''' <summary>
    ''' Also raises Tick on the UI thread, so its handler and the one for Timer1 never run at the
    ''' same time.
    ''' </summary>
    Friend WithEvents Timer2 As System.Windows.Forms.Timer
    ''' <summary>
    ''' btnPrintDescidas and btnDescidas are separate Buttons, each with its own Click event, so a
    ''' handler for one does not run for the other.
    ''' </summary>
    Friend WithEvents btnPrintDescidas As System.Windows.Forms.Button
    Friend WithEvents Label118 As System.Windows.Forms.Label
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents Label114 As System.Windows.Forms.Label
    Friend WithEvents btnMalha As System.Windows.Forms.Button
    Friend WithEvents Label120 As System.Windows.Forms.Label
    ''' <summary>
    ''' lblR4 and lblResR4 extend the lblR1 to lblR3 and lblResR1 to lblResR3 sets. Code that
    ''' updates those sets by naming each field must name these two as well.
    ''' </summary>
    Friend WithEvents lblR4 As System.Windows.Forms.Label
    Friend WithEvents lblResR4 As System.Windows.Forms.Label
#End Region

#Region "Atributos"

    ''' <summary>
    ''' Both flags start False for each new instance of the form.
    ''' </summary>
    Private CalculouAdicionais As Boolean
    Private CodNivelInformado As Boolean
    ''' <summary>
    ''' This field has no As clause, so it is an Object. Any arithmetic or comparison on it is
    ''' late-bound and only resolved at run time. It is Nothing until it is assigned, and the
    ''' declaration compiles only with Option Strict Off.
    ''' </summary>
    Private NPagTactual ' numero, pag atual do draw
    ''' <summary>
    ''' ProjTactual and DrawTactual start as Nothing. VB's = operator treats Nothing as equal to a
    ''' zero-length string, but calling a String member such as Trim or Length on either before
    ''' assignment throws NullReferenceException.
    ''' </summary>
    Private ProjTactual As String ' nome  do projeto no draw
    Private DrawTactual As String ' fullname do draw
    ''' <summary>
    ''' ESCALA_DESENHO is a String, not a number, so arithmetic with it needs a conversion. With
    ''' Option Strict Off that conversion can happen implicitly at run time and throws if the text
    ''' is not numeric.
    ''' </summary>
    Private ESCALA_DESENHO As String
    ''' <summary>
    ''' ThisDrawing, objDoc and AcadRef are all typed As Object, so every member call through them
    ''' is late-bound. A misspelled member or a wrong argument type only shows up at run time, never
    ''' at compile time. They are Public, so code elsewhere in the assembly can replace them while
    ''' the form is open.
    ''' </summary>
    Public ThisDrawing As Object
    ''' <summary>
    ''' objDoc and AcadRef are plain fields, not WithEvents, so events raised by the objects they
    ''' refer to cannot be handled through Handles clauses on them.
    ''' </summary>
    Public objDoc As Object
    Public AcadRef As Object

#End Region

#Region "Propriedades"

    ''' <summary>
    ''' Shared, so every open instance of frmParaRaio reads and writes this one value. Opening a
    ''' second instance of the form overwrites the ID the first instance is using.
    ''' </summary>
    Private Shared mVar_ID_Estrut As Integer

#End Region

End Class
