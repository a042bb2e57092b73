Partial Friend Class frmCores
    Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
    <System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
        MyBase.New()
        'This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub
    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(Disposing)
    End Sub
    Public WithEvents txtCor As System.Windows.Forms.TextBox
    Public WithEvents cmdBYLAYER As System.Windows.Forms.Button
    Public WithEvents Frame1 As System.Windows.Forms.GroupBox
    Public WithEvents _Image1_18 As System.Windows.Forms.PictureBox
    Public WithEvents _Image1_28 As System.Windows.Forms.PictureBox
    Public WithEvents _Image1_38 As System.Windows.Forms.PictureBox
    Public WithEvents _Image1_48 As System.Windows.Forms.PictureBox
    Public WithEvents _Image1_58 As System.Windows.Forms.PictureBox
    Public WithEvents _Image1_68 As System.Windows.Forms.PictureBox
    Public WithEvents _Image1_78 As System.Windows.Forms.PictureBox
    Public WithEvents _Image1_88 As System.Windows.Forms.PictureBox
    Public WithEvents _Image1_98 As System.Windows.Forms.PictureBox
    Public WithEvents _Image1_108 As System.Windows.Forms.PictureBox
    Public WithEvents _Image1_118 As System.Windows.Forms.PictureBox
    Public WithEvents _Image1_128 As System.Windows.Forms.PictureBox
    Public WithEvents _Image1_138 As System.Windows.Forms.PictureBox
    Public WithEvents _Image1_148 As System.Windows.Forms.PictureBox
    Public WithEvents _Image1_158 As System.Windows.Forms.PictureBox
    Public WithEvents _Image1_168 As System.Windows.Forms.PictureBox
    Public WithEvents _Image1_178 As System.Windows.Forms.PictureBox
    Public WithEvents _Image1_188 As System.Windows.Forms.PictureBox
    Public WithEvents _Image1_198 As System.Windows.Forms.PictureBox
    Public WithEvents _Image1_208 As System.Windows.Forms.PictureBox
    Public WithEvents _Image1_218 As System.Windows.Forms.PictureBox
    Public WithEvents _Image1_228 As System.Windows.Forms.PictureBox
    Public WithEvents _Image1_238 As System.Windows.Forms.PictureBox
    Public WithEvents _Image1_248 As System.Windows.Forms.PictureBox
    Public WithEvents _Image1_16 As System.Windows.Forms.PictureBox
    Public WithEvents _Image1_26 As System.Windows.Forms.PictureBox
    Public WithEvents _Image1_36 As System.Windows.Forms.PictureBox
    Public WithEvents _Image1_46 As System.Windows.Forms.PictureBox
    Public WithEvents _Image1_56 As System.Windows.Forms.PictureBox
    Public WithEvents _Image1_66 As System.Windows.Forms.PictureBox
    Public WithEvents _Image1_76 As System.Windows.Forms.PictureBox
    Public WithEvents _Image1_86 As System.Windows.Forms.PictureBox
    Public WithEvents _Image1_96 As System.Windows.Forms.PictureBox
    Public WithEvents _Image1_106 As System.Windows.Forms.PictureBox
    Public WithEvents _Image1_116 As System.Windows.Forms.PictureBox
    Public WithEvents _Image1_126 As System.Windows.Forms.PictureBox
    Public WithEvents _Image1_136 As System.Windows.Forms.PictureBox
    Public WithEvents _Image1_146 As System.Windows.Forms.PictureBox
    Public WithEvents _Image1_156 As System.Windows.Forms.PictureBox
    Public WithEvents _Image1_166 As System.Windows.Forms.PictureBox
    Public WithEvents _Image1_176 As System.Windows.Forms.PictureBox
    Public WithEvents _Image1_186 As System.Windows.Forms.PictureBox
    Public WithEvents _Image1_196 As System.Windows.Forms.PictureBox
    Public WithEvents _Image1_206 As System.Windows.Forms.PictureBox
    Public WithEvents _Image1_216 As System.Windows.Forms.PictureBox
    Public WithEvents _Image1_226 As System.Windows.Forms.PictureBox
#End Region
End Class
