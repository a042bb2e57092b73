' Declares the fields of a Windows Forms dialog: its labels, panels, picture boxes, group boxes,
' text boxes, combo boxes and buttons, two private Boolean flags, and three late-bound Object
' references. The class is Partial, so these declarations join the rest of the class into one type
' at compile time, and code anywhere in that type shares these fields. Option Strict Off lets code
' call members on the Object fields without casts, resolving those calls only at run time. The VB
' alias lets code name Microsoft.VisualBasic functions such as VB.Left, since inside a Form a bare
' Left means the form's own property.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports Galravan.Library.Db
Imports Galravan.Library.Component
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend Class frmParaRaio
	Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
    ''' <summary>
    ''' Unlike the other controls, this field is Public and not WithEvents, so code outside the form
    ''' can reach it but no Handles clause can bind to its events.
    ''' </summary>
    Public ToolTip1 As System.Windows.Forms.ToolTip
    ''' <summary>
    ''' Every WithEvents field rewires its Handles-bound handlers on assignment: storing a new
    ''' control detaches them from the old instance and attaches them to the new one, and storing
    ''' Nothing leaves the handlers unbound.
    ''' </summary>
    Friend WithEvents _Label11_25 As System.Windows.Forms.Label
    Friend WithEvents _Label11_19 As System.Windows.Forms.Label
    Friend WithEvents _Label11_18 As System.Windows.Forms.Label
    ''' <summary>
    ''' A Panel carries its child controls with it, so hiding, moving or disabling it does the same
    ''' to every label placed inside it.
    ''' </summary>
    Friend WithEvents PicAltura As System.Windows.Forms.Panel
    Friend WithEvents Label100 As System.Windows.Forms.Label
    Friend WithEvents Label102 As System.Windows.Forms.Label
    Friend WithEvents Label101 As System.Windows.Forms.Label
    Friend WithEvents Label81 As System.Windows.Forms.Label
    Friend WithEvents Label80 As System.Windows.Forms.Label
    Friend WithEvents Label79 As System.Windows.Forms.Label
    Friend WithEvents picTorre As System.Windows.Forms.Panel
    Friend WithEvents txtCodPlano As System.Windows.Forms.TextBox
    Friend WithEvents Label86 As System.Windows.Forms.Label
    Friend WithEvents Label85 As System.Windows.Forms.Label
    Friend WithEvents Label84 As System.Windows.Forms.Label
    Friend WithEvents Label83 As System.Windows.Forms.Label
    Friend WithEvents Label82 As System.Windows.Forms.Label
    Friend WithEvents Label99 As System.Windows.Forms.Label
    Friend WithEvents Label98 As System.Windows.Forms.Label
    Friend WithEvents Label97 As System.Windows.Forms.Label
    Friend WithEvents Label96 As System.Windows.Forms.Label
    ''' <summary>
    ''' The underscore-led _Label11_ names are ordinary separate fields with no shared index, so
    ''' each one has to be addressed by its own name.
    ''' </summary>
    Friend WithEvents _Label11_11 As System.Windows.Forms.Label
    Friend WithEvents Label95 As System.Windows.Forms.Label
    Friend WithEvents Label94 As System.Windows.Forms.Label
    Friend WithEvents Picture1 As System.Windows.Forms.Panel
    Friend WithEvents Label93 As System.Windows.Forms.Label
    Friend WithEvents Label92 As System.Windows.Forms.Label
    Friend WithEvents Label91 As System.Windows.Forms.Label
    Friend WithEvents Label90 As System.Windows.Forms.Label
    Friend WithEvents Label89 As System.Windows.Forms.Label
    Friend WithEvents Label88 As System.Windows.Forms.Label
    Friend WithEvents Label87 As System.Windows.Forms.Label
    Friend WithEvents picPerfil As System.Windows.Forms.Panel
    ''' <summary>
    ''' The PictureBox fields show images only; none of them takes keyboard focus or typed input.
    ''' </summary>
    Friend WithEvents Image5 As System.Windows.Forms.PictureBox
    Friend WithEvents Label64 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label70 As System.Windows.Forms.Label
    Friend WithEvents Label69 As System.Windows.Forms.Label
    Friend WithEvents Label68 As System.Windows.Forms.Label
    Friend WithEvents Label67 As System.Windows.Forms.Label
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    ''' <summary>
    ''' Disabling or hiding a GroupBox also disables or hides every text box inside it, which keeps
    ''' a whole set of inputs consistent with one assignment.
    ''' </summary>
    Friend WithEvents Frame4 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' A TextBox Text is always a String; under Option Strict Off it converts implicitly wherever
    ''' it is used as a number, and text such as "abc" raises InvalidCastException at that point
    ''' rather than at compile time.
    ''' </summary>
    Friend WithEvents txtAneis As System.Windows.Forms.TextBox
    Friend WithEvents txtEletrodo As System.Windows.Forms.TextBox
    Friend WithEvents txtEletro As System.Windows.Forms.TextBox
    Friend WithEvents txtNT As System.Windows.Forms.TextBox
    Friend WithEvents txtNC As System.Windows.Forms.TextBox
    Friend WithEvents txtNL As System.Windows.Forms.TextBox
    Friend WithEvents txtEsp As System.Windows.Forms.TextBox
    Friend WithEvents Label119 As System.Windows.Forms.Label
    Friend WithEvents LBLInfo As System.Windows.Forms.Label
    Friend WithEvents _Label11_24 As System.Windows.Forms.Label
    Friend WithEvents _Label11_23 As System.Windows.Forms.Label
    Friend WithEvents _Label11_22 As System.Windows.Forms.Label
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents Picture3 As System.Windows.Forms.Panel
    Friend WithEvents Label42 As System.Windows.Forms.Label
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents Picture4 As System.Windows.Forms.Panel
    Friend WithEvents _Label11_9 As System.Windows.Forms.Label
    Friend WithEvents _Label11_10 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Image4 As System.Windows.Forms.PictureBox
    Friend WithEvents Frame3 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' Text1 and Text2 follow the same implicit String-to-number rule as the other text boxes.
    ''' </summary>
    Friend WithEvents Text2 As System.Windows.Forms.TextBox
    Friend WithEvents Text1 As System.Windows.Forms.TextBox
    Friend WithEvents Label108 As System.Windows.Forms.Label
    Friend WithEvents Label107 As System.Windows.Forms.Label
    Friend WithEvents Label105 As System.Windows.Forms.Label
    Friend WithEvents Label78 As System.Windows.Forms.Label
    Friend WithEvents Label77 As System.Windows.Forms.Label
    Friend WithEvents Label76 As System.Windows.Forms.Label
    Friend WithEvents PicRes_Eletro As System.Windows.Forms.Panel
    ''' <summary>
    ''' These four text boxes sit next to the PicRes_Eletro panel field; their values are Strings
    ''' like every other TextBox value and convert only when code uses them as numbers.
    ''' </summary>
    Friend WithEvents txtNroCaptorLarg_Eletro As System.Windows.Forms.TextBox
    Friend WithEvents txtR3 As System.Windows.Forms.TextBox
    Friend WithEvents txtR2 As System.Windows.Forms.TextBox
    Friend WithEvents txtNroCaptor_Eletro As System.Windows.Forms.TextBox
    Friend WithEvents Label111 As System.Windows.Forms.Label
    Friend WithEvents Label41 As System.Windows.Forms.Label
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Picture5 As System.Windows.Forms.Panel
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Image2 As System.Windows.Forms.PictureBox
    Friend WithEvents _Label11_5 As System.Windows.Forms.Label
    Friend WithEvents _Label11_4 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents _Label11_8 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Frame2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label109 As System.Windows.Forms.Label
    Friend WithEvents PicRes_Frankling As System.Windows.Forms.Panel
    Friend WithEvents Label110 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label55 As System.Windows.Forms.Label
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
    ''' <summary>
    ''' A ComboBox reports SelectedIndex -1 while nothing is chosen, so reading SelectedItem in that
    ''' state yields Nothing.
    ''' </summary>
    Friend WithEvents cboPlano As System.Windows.Forms.ComboBox
    Friend WithEvents cboMat As System.Windows.Forms.ComboBox
    Friend WithEvents cboNivel As System.Windows.Forms.ComboBox
    ''' <summary>
    ''' The CommandButton numbers do not follow declaration order, so a button is identified only by
    ''' its exact field name.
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
    Friend WithEvents CommandButton3 As System.Windows.Forms.Button
    Friend WithEvents CommandButton6 As System.Windows.Forms.Button
    Friend WithEvents CommandButton1 As System.Windows.Forms.Button
    Friend WithEvents CommandButton9 As System.Windows.Forms.Button
    Friend WithEvents c2 As System.Windows.Forms.Button
    ''' <summary>
    ''' The six combo boxes declared from here to the end of the region follow the same -1
    ''' SelectedIndex rule as cboPlano when empty or unselected.
    ''' </summary>
    Friend WithEvents cboCont As System.Windows.Forms.ComboBox
    Friend WithEvents cboLoc As System.Windows.Forms.ComboBox
    Friend WithEvents cboTipo As System.Windows.Forms.ComboBox
    Friend WithEvents cboTop As System.Windows.Forms.ComboBox
    Friend WithEvents cboIndice As System.Windows.Forms.ComboBox
    Friend WithEvents cboConstr As System.Windows.Forms.ComboBox
#End Region 
	
	'Calculou Adicionais
	Dim CalculouAdicionais As Boolean
	''' <summary>
	''' Class-level Dim makes this Private, and like the flag above it starts False for every new
	''' form instance until code sets it.
	''' </summary>
	Dim CodNivelInformado As Boolean
	
	''' <summary>
	''' Typed as Object, so every member call on it is bound at run time; a misspelled member fails
	''' with MissingMemberException only when that line runs, and any call made before the field is
	''' assigned fails with NullReferenceException.
	''' </summary>
	Public ThisDrawing As Object
	''' <summary>
	''' Public and late-bound like ThisDrawing, so another class can assign it before the form uses
	''' it, and the same run-time failures apply if it is still Nothing.
	''' </summary>
	Public objDoc As Object
	''' <summary>
	''' Also Object-typed and Public, so the compiler checks nothing about what it holds; whatever
	''' code stores here decides which members later calls on it can reach.
	''' </summary>
	Public AcadRef As Object
End Class
