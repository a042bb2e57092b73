<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend Class frmCores
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Public ToolTip1 As System.Windows.Forms.ToolTip
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.fraPaleta = New System.Windows.Forms.GroupBox()
        Me.fraPadroes = New System.Windows.Forms.GroupBox()
        Me.fraCinza = New System.Windows.Forms.GroupBox()
        Me.Frame1 = New System.Windows.Forms.GroupBox()
        Me.labCor = New System.Windows.Forms.Label()
        Me.txtCor = New System.Windows.Forms.TextBox()
        Me.cmdBYLAYER = New System.Windows.Forms.Button()
        Me.cmdOk = New System.Windows.Forms.Button()
        Me.cmdCancelar = New System.Windows.Forms.Button()
        Me._Image1_0 = New System.Windows.Forms.PictureBox()
        Me._Image1_1 = New System.Windows.Forms.PictureBox()
        Me._Image1_2 = New System.Windows.Forms.PictureBox()
        Me._Image1_3 = New System.Windows.Forms.PictureBox()
        Me._Image1_4 = New System.Windows.Forms.PictureBox()
        Me._Image1_5 = New System.Windows.Forms.PictureBox()
        Me._Image1_6 = New System.Windows.Forms.PictureBox()
        Me._Image1_7 = New System.Windows.Forms.PictureBox()
        Me._Image1_8 = New System.Windows.Forms.PictureBox()
        Me._Image1_9 = New System.Windows.Forms.PictureBox()
        Me._Image1_10 = New System.Windows.Forms.PictureBox()
        Me._Image1_11 = New System.Windows.Forms.PictureBox()
        Me._Image1_12 = New System.Windows.Forms.PictureBox()
        Me._Image1_13 = New System.Windows.Forms.PictureBox()
        Me._Image1_14 = New System.Windows.Forms.PictureBox()
        Me._Image1_15 = New System.Windows.Forms.PictureBox()
        Me._Image1_16 = New System.Windows.Forms.PictureBox()
        Me._Image1_17 = New System.Windows.Forms.PictureBox()
        Me._Image1_18 = New System.Windows.Forms.PictureBox()
        Me._Image1_19 = New System.Windows.Forms.PictureBox()
        Me._Image1_20 = New System.Windows.Forms.PictureBox()
        Me._Image1_21 = New System.Windows.Forms.PictureBox()
        Me._Image1_22 = New System.Windows.Forms.PictureBox()
        Me._Image1_23 = New System.Windows.Forms.PictureBox()
        Me._Image1_24 = New System.Windows.Forms.PictureBox()
        Me._Image1_25 = New System.Windows.Forms.PictureBox()
        Me._Image1_26 = New System.Windows.Forms.PictureBox()
        Me._Image1_27 = New System.Windows.Forms.PictureBox()
        Me._Image1_28 = New System.Windows.Forms.PictureBox()
        Me._Image1_29 = New System.Windows.Forms.PictureBox()
        Me._Image1_30 = New System.Windows.Forms.PictureBox()
        Me._Image1_31 = New System.Windows.Forms.PictureBox()
        Me._Image1_32 = New System.Windows.Forms.PictureBox()
        Me._Image1_33 = New System.Windows.Forms.PictureBox()
        Me._Image1_34 = New System.Windows.Forms.PictureBox()
        Me._Image1_35 = New System.Windows.Forms.PictureBox()
        Me._Image1_36 = New System.Windows.Forms.PictureBox()
        Me._Image1_37 = New System.Windows.Forms.PictureBox()
        Me._Image1_38 = New System.Windows.Forms.PictureBox()
        Me._Image1_39 = New System.Windows.Forms.PictureBox()
        Me._Image1_40 = New System.Windows.Forms.PictureBox()
        Me._Image1_41 = New System.Windows.Forms.PictureBox()
        Me._Image1_42 = New System.Windows.Forms.PictureBox()
        Me._Image1_43 = New System.Windows.Forms.PictureBox()
        Me._Image1_44 = New System.Windows.Forms.PictureBox()
        Me._Image1_45 = New System.Windows.Forms.PictureBox()
        Me._Image1_46 = New System.Windows.Forms.PictureBox()
        Me._Image1_47 = New System.Windows.Forms.PictureBox()
        Me._Image1_48 = New System.Windows.Forms.PictureBox()
        Me._Image1_49 = New System.Windows.Forms.PictureBox()
        Me._Image1_50 = New System.Windows.Forms.PictureBox()
        Me._Image1_51 = New System.Windows.Forms.PictureBox()
        Me._Image1_52 = New System.Windows.Forms.PictureBox()
        Me._Image1_53 = New System.Windows.Forms.PictureBox()
        Me._Image1_54 = New System.Windows.Forms.PictureBox()
        Me._Image1_55 = New System.Windows.Forms.PictureBox()
        Me._Image1_56 = New System.Windows.Forms.PictureBox()
        Me._Image1_57 = New System.Windows.Forms.PictureBox()
        Me._Image1_58 = New System.Windows.Forms.PictureBox()
        Me._Image1_59 = New System.Windows.Forms.PictureBox()
        Me._Image1_60 = New System.Windows.Forms.PictureBox()
        Me._Image1_61 = New System.Windows.Forms.PictureBox()
        Me._Image1_62 = New System.Windows.Forms.PictureBox()
        Me._Image1_63 = New System.Windows.Forms.PictureBox()
        Me._Image1_64 = New System.Windows.Forms.PictureBox()
        Me._Image1_65 = New System.Windows.Forms.PictureBox()
        Me._Image1_66 = New System.Windows.Forms.PictureBox()
        Me._Image1_67 = New System.Windows.Forms.PictureBox()
        Me._Image1_68 = New System.Windows.Forms.PictureBox()
        Me._Image1_69 = New System.Windows.Forms.PictureBox()
        Me._Image1_70 = New System.Windows.Forms.PictureBox()
        Me._Image1_71 = New System.Windows.Forms.PictureBox()
        Me._Image1_72 = New System.Windows.Forms.PictureBox()
        Me._Image1_73 = New System.Windows.Forms.PictureBox()
        Me._Image1_74 = New System.Windows.Forms.PictureBox()
        Me._Image1_75 = New System.Windows.Forms.PictureBox()
        Me._Image1_76 = New System.Windows.Forms.PictureBox()
        Me._Image1_77 = New System.Windows.Forms.PictureBox()
        Me._Image1_78 = New System.Windows.Forms.PictureBox()
        Me._Image1_79 = New System.Windows.Forms.PictureBox()
        Me._Image1_80 = New System.Windows.Forms.PictureBox()
        Me._Image1_81 = New System.Windows.Forms.PictureBox()
        Me._Image1_82 = New System.Windows.Forms.PictureBox()
        Me._Image1_83 = New System.Windows.Forms.PictureBox()
        Me._Image1_84 = New System.Windows.Forms.PictureBox()
        Me._Image1_85 = New System.Windows.Forms.PictureBox()
        Me._Image1_86 = New System.Windows.Forms.PictureBox()
        Me._Image1_87 = New System.Windows.Forms.PictureBox()
        Me._Image1_88 = New System.Windows.Forms.PictureBox()
        Me._Image1_89 = New System.Windows.Forms.PictureBox()
        Me._Image1_90 = New System.Windows.Forms.PictureBox()
        Me._Image1_91 = New System.Windows.Forms.PictureBox()
        Me._Image1_92 = New System.Windows.Forms.PictureBox()
        Me._Image1_93 = New System.Windows.Forms.PictureBox()
        Me._Image1_94 = New System.Windows.Forms.PictureBox()
        Me._Image1_95 = New System.Windows.Forms.PictureBox()
        Me._Image1_96 = New System.Windows.Forms.PictureBox()
        Me._Image1_97 = New System.Windows.Forms.PictureBox()
        Me._Image1_98 = New System.Windows.Forms.PictureBox()
        Me._Image1_99 = New System.Windows.Forms.PictureBox()
        Me._Image1_100 = New System.Windows.Forms.PictureBox()
        Me._Image1_101 = New System.Windows.Forms.PictureBox()
        Me._Image1_102 = New System.Windows.Forms.PictureBox()
        Me._Image1_103 = New System.Windows.Forms.PictureBox()
        Me._Image1_104 = New System.Windows.Forms.PictureBox()
        Me._Image1_105 = New System.Windows.Forms.PictureBox()
        Me._Image1_106 = New System.Windows.Forms.PictureBox()
        Me._Image1_107 = New System.Windows.Forms.PictureBox()
        Me._Image1_108 = New System.Windows.Forms.PictureBox()
        Me._Image1_109 = New System.Windows.Forms.PictureBox()
        Me._Image1_110 = New System.Windows.Forms.PictureBox()
        Me._Image1_111 = New System.Windows.Forms.PictureBox()
        Me._Image1_112 = New System.Windows.Forms.PictureBox()
        Me._Image1_113 = New System.Windows.Forms.PictureBox()
        Me._Image1_114 = New System.Windows.Forms.PictureBox()
        Me._Image1_115 = New System.Windows.Forms.PictureBox()
        Me._Image1_116 = New System.Windows.Forms.PictureBox()
        Me._Image1_117 = New System.Windows.Forms.PictureBox()
        Me._Image1_118 = New System.Windows.Forms.PictureBox()
        Me._Image1_119 = New System.Windows.Forms.PictureBox()
        Me._Image1_120 = New System.Windows.Forms.PictureBox()
        Me._Image1_121 = New System.Windows.Forms.PictureBox()
        Me._Image1_122 = New System.Windows.Forms.PictureBox()
        Me._Image1_123 = New System.Windows.Forms.PictureBox()
        Me._Image1_124 = New System.Windows.Forms.PictureBox()
        Me._Image1_125 = New System.Windows.Forms.PictureBox()
        Me._Image1_126 = New System.Windows.Forms.PictureBox()
        Me._Image1_127 = New System.Windows.Forms.PictureBox()
        Me._Image1_128 = New System.Windows.Forms.PictureBox()
        Me._Image1_129 = New System.Windows.Forms.PictureBox()
        Me._Image1_130 = New System.Windows.Forms.PictureBox()
        Me._Image1_131 = New System.Windows.Forms.PictureBox()
        Me._Image1_132 = New System.Windows.Forms.PictureBox()
        Me._Image1_133 = New System.Windows.Forms.PictureBox()
        Me._Image1_134 = New System.Windows.Forms.PictureBox()
        Me._Image1_135 = New System.Windows.Forms.PictureBox()
        Me._Image1_136 = New System.Windows.Forms.PictureBox()
        Me._Image1_137 = New System.Windows.Forms.PictureBox()
        Me._Image1_138 = New System.Windows.Forms.PictureBox()
        Me._Image1_139 = New System.Windows.Forms.PictureBox()
        Me._Image1_140 = New System.Windows.Forms.PictureBox()
        Me._Image1_141 = New System.Windows.Forms.PictureBox()
        Me._Image1_142 = New System.Windows.Forms.PictureBox()
        Me._Image1_143 = New System.Windows.Forms.PictureBox()
        Me._Image1_144 = New System.Windows.Forms.PictureBox()
        Me._Image1_145 = New System.Windows.Forms.PictureBox()
        Me._Image1_146 = New System.Windows.Forms.PictureBox()
        Me._Image1_147 = New System.Windows.Forms.PictureBox()
        Me._Image1_148 = New System.Windows.Forms.PictureBox()
        Me._Image1_149 = New System.Windows.Forms.PictureBox()
        Me._Image1_150 = New System.Windows.Forms.PictureBox()
        Me._Image1_151 = New System.Windows.Forms.PictureBox()
        Me._Image1_152 = New System.Windows.Forms.PictureBox()
        Me._Image1_153 = New System.Windows.Forms.PictureBox()
        Me._Image1_154 = New System.Windows.Forms.PictureBox()
        Me._Image1_155 = New System.Windows.Forms.PictureBox()
        Me._Image1_156 = New System.Windows.Forms.PictureBox()
        Me._Image1_157 = New System.Windows.Forms.PictureBox()
        Me._Image1_158 = New System.Windows.Forms.PictureBox()
        Me._Image1_159 = New System.Windows.Forms.PictureBox()
        Me._Image1_160 = New System.Windows.Forms.PictureBox()
        Me._Image1_161 = New System.Windows.Forms.PictureBox()
        Me._Image1_162 = New System.Windows.Forms.PictureBox()
        Me._Image1_163 = New System.Windows.Forms.PictureBox()
        Me._Image1_164 = New System.Windows.Forms.PictureBox()
        Me._Image1_165 = New System.Windows.Forms.PictureBox()
        Me._Image1_166 = New System.Windows.Forms.PictureBox()
        Me._Image1_167 = New System.Windows.Forms.PictureBox()
        Me._Image1_168 = New System.Windows.Forms.PictureBox()
        Me._Image1_169 = New System.Windows.Forms.PictureBox()
        Me._Image1_170 = New System.Windows.Forms.PictureBox()
        Me._Image1_171 = New System.Windows.Forms.PictureBox()
        Me._Image1_172 = New System.Windows.Forms.PictureBox()
        Me._Image1_173 = New System.Windows.Forms.PictureBox()
        Me._Image1_174 = New System.Windows.Forms.PictureBox()
        Me._Image1_175 = New System.Windows.Forms.PictureBox()
        Me._Image1_176 = New System.Windows.Forms.PictureBox()
        Me._Image1_177 = New System.Windows.Forms.PictureBox()
        Me._Image1_178 = New System.Windows.Forms.PictureBox()
        Me._Image1_179 = New System.Windows.Forms.PictureBox()
        Me._Image1_180 = New System.Windows.Forms.PictureBox()
        Me._Image1_181 = New System.Windows.Forms.PictureBox()
        Me._Image1_182 = New System.Windows.Forms.PictureBox()
        Me._Image1_183 = New System.Windows.Forms.PictureBox()
        Me._Image1_184 = New System.Windows.Forms.PictureBox()
        Me._Image1_185 = New System.Windows.Forms.PictureBox()
        Me._Image1_186 = New System.Windows.Forms.PictureBox()
        Me._Image1_187 = New System.Windows.Forms.PictureBox()
        Me._Image1_188 = New System.Windows.Forms.PictureBox()
        Me._Image1_189 = New System.Windows.Forms.PictureBox()
        Me._Image1_190 = New System.Windows.Forms.PictureBox()
        Me._Image1_191 = New System.Windows.Forms.PictureBox()
        Me._Image1_192 = New System.Windows.Forms.PictureBox()
        Me._Image1_193 = New System.Windows.Forms.PictureBox()
        Me._Image1_194 = New System.Windows.Forms.PictureBox()
        Me._Image1_195 = New System.Windows.Forms.PictureBox()
        Me._Image1_196 = New System.Windows.Forms.PictureBox()
        Me._Image1_197 = New System.Windows.Forms.PictureBox()
        Me._Image1_198 = New System.Windows.Forms.PictureBox()
        Me._Image1_199 = New System.Windows.Forms.PictureBox()
        Me._Image1_200 = New System.Windows.Forms.PictureBox()
        Me._Image1_201 = New System.Windows.Forms.PictureBox()
        Me._Image1_202 = New System.Windows.Forms.PictureBox()
        Me._Image1_203 = New System.Windows.Forms.PictureBox()
        Me._Image1_204 = New System.Windows.Forms.PictureBox()
        Me._Image1_205 = New System.Windows.Forms.PictureBox()
        Me._Image1_206 = New System.Windows.Forms.PictureBox()
        Me._Image1_207 = New System.Windows.Forms.PictureBox()
        Me._Image1_208 = New System.Windows.Forms.PictureBox()
        Me._Image1_209 = New System.Windows.Forms.PictureBox()
        Me._Image1_210 = New System.Windows.Forms.PictureBox()
        Me._Image1_211 = New System.Windows.Forms.PictureBox()
        Me._Image1_212 = New System.Windows.Forms.PictureBox()
        Me._Image1_213 = New System.Windows.Forms.PictureBox()
        Me._Image1_214 = New System.Windows.Forms.PictureBox()
        Me._Image1_215 = New System.Windows.Forms.PictureBox()
        Me._Image1_216 = New System.Windows.Forms.PictureBox()
        Me._Image1_217 = New System.Windows.Forms.PictureBox()
        Me._Image1_218 = New System.Windows.Forms.PictureBox()
        Me._Image1_219 = New System.Windows.Forms.PictureBox()
        Me._Image1_220 = New System.Windows.Forms.PictureBox()
        Me._Image1_221 = New System.Windows.Forms.PictureBox()
        Me._Image1_222 = New System.Windows.Forms.PictureBox()
        Me._Image1_223 = New System.Windows.Forms.PictureBox()
        Me._Image1_224 = New System.Windows.Forms.PictureBox()
        Me._Image1_225 = New System.Windows.Forms.PictureBox()
        Me._Image1_226 = New System.Windows.Forms.PictureBox()
        Me._Image1_227 = New System.Windows.Forms.PictureBox()
        Me._Image1_228 = New System.Windows.Forms.PictureBox()
        Me._Image1_229 = New System.Windows.Forms.PictureBox()
        Me._Image1_230 = New System.Windows.Forms.PictureBox()
        Me._Image1_231 = New System.Windows.Forms.PictureBox()
        Me._Image1_232 = New System.Windows.Forms.PictureBox()
        Me._Image1_233 = New System.Windows.Forms.PictureBox()
        Me._Image1_234 = New System.Windows.Forms.PictureBox()
        Me._Image1_235 = New System.Windows.Forms.PictureBox()
        Me._Image1_236 = New System.Windows.Forms.PictureBox()
        Me._Image1_237 = New System.Windows.Forms.PictureBox()
        Me._Image1_238 = New System.Windows.Forms.PictureBox()
        Me._Image1_239 = New System.Windows.Forms.PictureBox()
        Me._Image1_240 = New System.Windows.Forms.PictureBox()
        Me._Image1_241 = New System.Windows.Forms.PictureBox()
        Me._Image1_242 = New System.Windows.Forms.PictureBox()
        Me._Image1_243 = New System.Windows.Forms.PictureBox()
        Me._Image1_244 = New System.Windows.Forms.PictureBox()
        Me._Image1_245 = New System.Windows.Forms.PictureBox()
        Me._Image1_246 = New System.Windows.Forms.PictureBox()
        Me._Image1_247 = New System.Windows.Forms.PictureBox()
        Me._Image1_248 = New System.Windows.Forms.PictureBox()
        Me._Image1_249 = New System.Windows.Forms.PictureBox()
        Me._Image1_250 = New System.Windows.Forms.PictureBox()
        Me._Image1_251 = New System.Windows.Forms.PictureBox()
        Me._Image1_252 = New System.Windows.Forms.PictureBox()
        Me._Image1_253 = New System.Windows.Forms.PictureBox()
        Me._Image1_254 = New System.Windows.Forms.PictureBox()
        Me._Image1_255 = New System.Windows.Forms.PictureBox()
        Me.fraPaleta.SuspendLayout()
        Me.fraPadroes.SuspendLayout()
        Me.fraCinza.SuspendLayout()
        Me.Frame1.SuspendLayout()
        Me.SuspendLayout()
        Me._Image1_10.BackColor = System.Drawing.Color.FromArgb(255, 0, 0)
        Me._Image1_10.Location = New System.Drawing.Point(8, 18)
        Me._Image1_10.Name = "_Image1_10"
        Me._Image1_10.Size = New System.Drawing.Size(14, 14)
        Me.fraPaleta.Controls.Add(Me._Image1_10)
        Me._Image1_11.BackColor = System.Drawing.Color.FromArgb(255, 128, 128)
        Me._Image1_11.Location = New System.Drawing.Point(8, 34)
        Me._Image1_11.Name = "_Image1_11"
        Me._Image1_11.Size = New System.Drawing.Size(14, 14)
        Me.fraPaleta.Controls.Add(Me._Image1_11)
        Me._Image1_12.BackColor = System.Drawing.Color.FromArgb(204, 0, 0)
        Me._Image1_12.Location = New System.Drawing.Point(8, 50)
        Me._Image1_12.Name = "_Image1_12"
        Me._Image1_12.Size = New System.Drawing.Size(14, 14)
        Me.fraPaleta.Controls.Add(Me._Image1_12)
        Me._Image1_13.BackColor = System.Drawing.Color.FromArgb(204, 102, 102)
        Me._Image1_13.Location = New System.Drawing.Point(8, 66)
        Me._Image1_13.Name = "_Image1_13"
        Me._Image1_13.Size = New System.Drawing.Size(14, 14)
        Me.fraPaleta.Controls.Add(Me._Image1_13)
        Me._Image1_14.BackColor = System.Drawing.Color.FromArgb(153, 0, 0)
        Me._Image1_14.Location = New System.Drawing.Point(8, 82)
        Me._Image1_14.Name = "_Image1_14"
        Me._Image1_14.Size = New System.Drawing.Size(14, 14)
        Me.fraPaleta.Controls.Add(Me._Image1_14)
        Me._Image1_15.BackColor = System.Drawing.Color.FromArgb(153, 76, 76)
        Me._Image1_15.Location = New System.Drawing.Point(8, 98)
        Me._Image1_15.Name = "_Image1_15"
        Me._Image1_15.Size = New System.Drawing.Size(14, 14)
        Me.fraPaleta.Controls.Add(Me._Image1_15)
        Me._Image1_16.BackColor = System.Drawing.Color.FromArgb(128, 0, 0)
        Me._Image1_16.Location = New System.Drawing.Point(8, 114)
        Me._Image1_16.Name = "_Image1_16"
        Me._Image1_16.Size = New System.Drawing.Size(14, 14)
        Me.fraPaleta.Controls.Add(Me._Image1_16)
        Me._Image1_17.BackColor = System.Drawing.Color.FromArgb(128, 64, 64)
        Me._Image1_17.Location = New System.Drawing.Point(8, 130)
        Me._Image1_17.Name = "_Image1_17"
        Me._Image1_17.Size = New System.Drawing.Size(14, 14)
        Me.fraPaleta.Controls.Add(Me._Image1_17)
        Me._Image1_18.BackColor = System.Drawing.Color.FromArgb(76, 0, 0)
        Me._Image1_18.Location = New System.Drawing.Point(8, 146)
        Me._Image1_18.Name = "_Image1_18"
        Me._Image1_18.Size = New System.Drawing.Size(14, 14)
        Me.fraPaleta.Controls.Add(Me._Image1_18)
        Me._Image1_19.BackColor = System.Drawing.Color.FromArgb(76, 38, 38)
        Me._Image1_19.Location = New System.Drawing.Point(8, 162)
        Me._Image1_19.Name = "_Image1_19"
        Me._Image1_19.Size = New System.Drawing.Size(14, 14)
        Me.fraPaleta.Controls.Add(Me._Image1_19)
        Me._Image1_20.BackColor = System.Drawing.Color.FromArgb(255, 64, 0)
        Me._Image1_20.Location = New System.Drawing.Point(24, 18)
        Me._Image1_20.Name = "_Image1_20"
        Me._Image1_20.Size = New System.Drawing.Size(14, 14)
        Me.fraPaleta.Controls.Add(Me._Image1_20)
        Me._Image1_21.BackColor = System.Drawing.Color.FromArgb(255, 159, 128)
        Me._Image1_21.Location = New System.Drawing.Point(24, 34)
        Me._Image1_21.Name = "_Image1_21"
        Me._Image1_21.Size = New System.Drawing.Size(14, 14)
        Me.fraPaleta.Controls.Add(Me._Image1_21)
        Me._Image1_22.BackColor = System.Drawing.Color.FromArgb(204, 51, 0)
        Me._Image1_22.Location = New System.Drawing.Point(24, 50)
        Me._Image1_22.Name = "_Image1_22"
        Me._Image1_22.Size = New System.Drawing.Size(14, 14)
        Me.fraPaleta.Controls.Add(Me._Image1_22)
        Me._Image1_23.BackColor = System.Drawing.Color.FromArgb(204, 128, 102)
        Me._Image1_23.Location = New System.Drawing.Point(24, 66)
        Me._Image1_23.Name = "_Image1_23"
        Me._Image1_23.Size = New System.Drawing.Size(14, 14)
        Me.fraPaleta.Controls.Add(Me._Image1_23)
        Me._Image1_24.BackColor = System.Drawing.Color.FromArgb(153, 38, 0)
        Me._Image1_24.Location = New System.Drawing.Point(24, 82)
        Me._Image1_24.Name = "_Image1_24"
        Me._Image1_24.Size = New System.Drawing.Size(14, 14)
        Me.fraPaleta.Controls.Add(Me._Image1_24)
        Me._Image1_25.BackColor = System.Drawing.Color.FromArgb(153, 96, 76)
        Me._Image1_25.Location = New System.Drawing.Point(24, 98)
        Me._Image1_25.Name = "_Image1_25"
        Me._Image1_25.Size = New System.Drawing.Size(14, 14)
        Me.fraPaleta.Controls.Add(Me._Image1_25)
        Me._Image1_26.BackColor = System.Drawing.Color.FromArgb(128, 32, 0)
        Me._Image1_26.Location = New System.Drawing.Point(24, 114)
        Me._Image1_26.Name = "_Image1_26"
        Me._Image1_26.Size = New System.Drawing.Size(14, 14)
        Me.fraPaleta.Controls.Add(Me._Image1_26)
        Me._Image1_27.BackColor = System.Drawing.Color.FromArgb(128, 80, 64)
        Me._Image1_27.Location = New System.Drawing.Point(24, 130)
        Me._Image1_27.Name = "_Image1_27"
        Me._Image1_27.Size = New System.Drawing.Size(14, 14)
        Me.fraPaleta.Controls.Add(Me._Image1_27)
        Me._Image1_28.BackColor = System.Drawing.Color.FromArgb(76, 19, 0)
        Me._Image1_28.Location = New System.Drawing.Point(24, 146)
        Me._Image1_28.Name = "_Image1_28"
        Me._Image1_28.Size = New System.Drawing.Size(14, 14)
        Me.fraPaleta.Controls.Add(Me._Image1_28)
        Me._Image1_29.BackColor = System.Drawing.Color.FromArgb(76, 48, 38)
        Me._Image1_29.Location = New System.Drawing.Point(24, 162)
        Me._Image1_29.Name = "_Image1_29"
        Me._Image1_29.Size = New System.Drawing.Size(14, 14)
        Me.fraPaleta.Controls.Add(Me._Image1_29)
        Me._Image1_30.BackColor = System.Drawing.Color.FromArgb(255, 128, 0)
        Me._Image1_30.Location = New System.Drawing.Point(40, 18)
        Me._Image1_30.Name = "_Image1_30"
        Me._Image1_30.Size = New System.Drawing.Size(14, 14)
        Me.fraPaleta.Controls.Add(Me._Image1_30)
        Me._Image1_31.BackColor = System.Drawing.Color.FromArgb(255, 191, 128)
        Me._Image1_31.Location = New System.Drawing.Point(40, 34)
        Me._Image1_31.Name = "_Image1_31"
        Me._Image1_31.Size = New System.Drawing.Size(14, 14)
        Me.fraPaleta.Controls.Add(Me._Image1_31)
        Me._Image1_32.BackColor = System.Drawing.Color.FromArgb(204, 102, 0)
        Me._Image1_32.Location = New System.Drawing.Point(40, 50)
        Me._Image1_32.Name = "_Image1_32"
        Me._Image1_32.Size = New System.Drawing.Size(14, 14)
        Me.fraPaleta.Controls.Add(Me._Image1_32)
        Me._Image1_33.BackColor = System.Drawing.Color.FromArgb(204, 153, 102)
        Me._Image1_33.Location = New System.Drawing.Point(40, 66)
        Me._Image1_33.Name = "_Image1_33"
        Me._Image1_33.Size = New System.Drawing.Size(14, 14)
        Me.fraPaleta.Controls.Add(Me._Image1_33)
        Me._Image1_34.BackColor = System.Drawing.Color.FromArgb(153, 76, 0)
        Me._Image1_34.Location = New System.Drawing.Point(40, 82)
        Me._Image1_34.Name = "_Image1_34"
        Me._Image1_34.Size = New System.Drawing.Size(14, 14)
        Me.fraPaleta.Controls.Add(Me._Image1_34)
        Me._Image1_35.BackColor = System.Drawing.Color.FromArgb(153, 115, 76)
        Me._Image1_35.Location = New System.Drawing.Point(40, 98)
        Me._Image1_35.Name = "_Image1_35"
        Me._Image1_35.Size = New System.Drawing.Size(14, 14)
        Me.fraPaleta.Controls.Add(Me._Image1_35)
        Me._Image1_36.BackColor = System.Drawing.Color.FromArgb(128, 64, 0)
        Me._Image1_36.Location = New System.Drawing.Point(40, 114)
        Me._Image1_36.Name = "_Image1_36"
        Me._Image1_36.Size = New System.Drawing.Size(14, 14)
        Me.fraPaleta.Controls.Add(Me._Image1_36)
        Me._Image1_37.BackColor = System.Drawing.Color.FromArgb(128, 96, 64)
        Me._Image1_37.Location = New System.Drawing.Point(40, 130)
        Me._Image1_37.Name = "_Image1_37"
        Me._Image1_37.Size = New System.Drawing.Size(14, 14)
        Me.fraPaleta.Controls.Add(Me._Image1_37)
        Me._Image1_38.BackColor = System.Drawing.Color.FromArgb(76, 38, 0)
        Me._Image1_38.Location = New System.Drawing.Point(40, 146)
        Me._Image1_38.Name = "_Image1_38"
        Me._Image1_38.Size = New System.Drawing.Size(14, 14)
        Me.fraPaleta.Controls.Add(Me._Image1_38)
        Me._Image1_39.BackColor = System.Drawing.Color.FromArgb(76, 57, 38)
        Me._Image1_39.Location = New System.Drawing.Point(40, 162)
        Me._Image1_39.Name = "_Image1_39"
        Me._Image1_39.Size = New System.Drawing.Size(14, 14)
        Me.fraPaleta.Controls.Add(Me._Image1_39)
        Me._Image1_40.BackColor = System.Drawing.Color.FromArgb(255, 191, 0)
        Me._Image1_40.Location = New System.Drawing.Point(56, 18)
        Me._Image1_40.Name = "_Image1_40"
        Me._Image1_40.Size = New System.Drawing.Size(14, 14)
        Me.fraPaleta.Controls.Add(Me._Image1_40)
        Me._Image1_41.BackColor = System.Drawing.Color.FromArgb(255, 223, 128)
        Me._Image1_41.Location = New System.Drawing.Point(56, 34)
        Me._Image1_41.Name = "_Image1_41"
        Me._Image1_41.Size = New System.Drawing.Size(14, 14)
        Me.fraPaleta.Controls.Add(Me._Image1_41)
        Me._Image1_42.BackColor = System.Drawing.Color.FromArgb(204, 153, 0)
        Me._Image1_42.Location = New System.Drawing.Point(56, 50)
        Me._Image1_42.Name = "_Image1_42"
        Me._Image1_42.Size = New System.Drawing.Size(14, 14)
        Me.fraPaleta.Controls.Add(Me._Image1_42)
        Me._Image1_43.BackColor = System.Drawing.Color.FromArgb(204, 179, 102)
        Me._Image1_43.Location = New System.Drawing.Point(56, 66)
        Me._Image1_43.Name = "_Image1_43"
        Me._Image1_43.Size = New System.Drawing.Size(14, 14)
        Me.fraPaleta.Controls.Add(Me._Image1_43)
        Me._Image1_44.BackColor = System.Drawing.Color.FromArgb(153, 115, 0)
        Me._Image1_44.Location = New System.Drawing.Point(56, 82)
        Me._Image1_44.Name = "_Image1_44"
        Me._Image1_44.Size = New System.Drawing.Size(14, 14)
        Me.fraPaleta.Controls.Add(Me._Image1_44)
        Me._Image1_45.BackColor = System.Drawing.Color.FromArgb(153, 134, 76)
        Me._Image1_45.Location = New System.Drawing.Point(56, 98)
        Me._Image1_45.Name = "_Image1_45"
        Me._Image1_45.Size = New System.Drawing.Size(14, 14)
        Me.fraPaleta.Controls.Add(Me._Image1_45)
        Me._Image1_46.BackColor = System.Drawing.Color.FromArgb(128, 96, 0)
        Me._Image1_46.Location = New System.Drawing.Point(56, 114)
        Me._Image1_46.Name = "_Image1_46"
        Me._Image1_46.Size = New System.Drawing.Size(14, 14)
        Me.fraPaleta.Controls.Add(Me._Image1_46)
        Me._Image1_47.BackColor = System.Drawing.Color.FromArgb(128, 112, 64)
        Me._Image1_47.Location = New System.Drawing.Point(56, 130)
        Me._Image1_47.Name = "_Image1_47"
        Me._Image1_47.Size = New System.Drawing.Size(14, 14)
        Me.fraPaleta.Controls.Add(Me._Image1_47)
        Me._Image1_48.BackColor = System.Drawing.Color.FromArgb(76, 57, 0)
        Me._Image1_48.Location = New System.Drawing.Point(56, 146)
        Me._Image1_48.Name = "_Image1_48"
        Me._Image1_48.Size = New System.Drawing.Size(14, 14)
        Me.fraPaleta.Controls.Add(Me._Image1_48)
        Me._Image1_49.BackColor = System.Drawing.Color.FromArgb(76, 67, 38)
        Me._Image1_49.Location = New System.Drawing.Point(56, 162)
        Me._Image1_49.Name = "_Image1_49"
        Me._Image1_49.Size = New System.Drawing.Size(14, 14)
        Me.fraPaleta.Controls.Add(Me._Image1_49)
        Me._Image1_50.BackColor = System.Drawing.Color.FromArgb(255, 255, 0)
        Me._Image1_50.Location = New System.Drawing.Point(72, 18)
        Me._Image1_50.Name = "_Image1_50"
        Me._Image1_50.Size = New System.Drawing.Size(14, 14)
        Me.fraPaleta.Controls.Add(Me._Image1_50)
        Me._Image1_51.BackColor = System.Drawing.Color.FromArgb(255, 255, 128)
        Me._Image1_51.Location = New System.Drawing.Point(72, 34)
        Me._Image1_51.Name = "_Image1_51"
        Me._Image1_51.Size = New System.Drawing.Size(14, 14)
        Me.fraPaleta.Controls.Add(Me._Image1_51)
        Me._Image1_52.BackColor = System.Drawing.Color.FromArgb(204, 204, 0)
        Me._Image1_52.Location = New System.Drawing.Point(72, 50)
        Me._Image1_52.Name = "_Image1_52"
        Me._Image1_52.Size = New System.Drawing.Size(14, 14)
        Me.fraPaleta.Controls.Add(Me._Image1_52)
        Me._Image1_53.BackColor = System.Drawing.Color.FromArgb(204, 204, 102)
        Me._Image1_53.Location = New System.Drawing.Point(72, 66)
        Me._Image1_53.Name = "_Image1_53"
        Me._Image1_53.Size = New System.Drawing.Size(14, 14)
        Me.fraPaleta.Controls.Add(Me._Image1_53)
        Me._Image1_54.BackColor = System.Drawing.Color.FromArgb(153, 153, 0)
        Me._Image1_54.Location = New System.Drawing.Point(72, 82)
        Me._Image1_54.Name = "_Image1_54"
        Me._Image1_54.Size = New System.Drawing.Size(14, 14)
        Me.fraPaleta.Controls.Add(Me._Image1_54)
        Me._Image1_55.BackColor = System.Drawing.Color.FromArgb(153, 153, 76)
        Me._Image1_55.Location = New System.Drawing.Point(72, 98)
        Me._Image1_55.Name = "_Image1_55"
        Me._Image1_55.Size = New System.Drawing.Size(14, 14)
        Me.fraPaleta.Controls.Add(Me._Image1_55)
        Me._Image1_56.BackColor = System.Drawing.Color.FromArgb(128, 128, 0)
        Me._Image1_56.Location = New System.Drawing.Point(72, 114)
        Me._Image1_56.Name = "_Image1_56"
        Me._Image1_56.Size = New System.Drawing.Size(14, 14)
        Me.fraPaleta.Controls.Add(Me._Image1_56)
        Me._Image1_57.BackColor = System.Drawing.Color.FromArgb(128, 128, 64)
        Me._Image1_57.Location = New System.Drawing.Point(72, 130)
        Me._Image1_57.Name = "_Image1_57"
        Me._Image1_57.Size = New System.Drawing.Size(14, 14)
        Me.fraPaleta.Controls.Add(Me._Image1_57)
        Me._Image1_58.BackColor = System.Drawing.Color.FromArgb(76, 76, 0)
        Me._Image1_58.Location = New System.Drawing.Point(72, 146)
        Me._Image1_58.Name = "_Image1_58"
        Me._Image1_58.Size = New System.Drawing.Size(14, 14)
        Me.fraPaleta.Controls.Add(Me._Image1_58)
        Me._Image1_59.BackColor = System.Drawing.Color.FromArgb(76, 76, 38)
        Me._Image1_59.Location = New System.Drawing.Point(72, 162)
        Me._Image1_59.Name = "_Image1_59"
        Me._Image1_59.Size = New System.Drawing.Size(14, 14)
        Me.fraPaleta.Controls.Add(Me._Image1_59)
        Me._Image1_60.BackColor = System.Drawing.Color.FromArgb(191, 255, 0)
        Me._Image1_60.Location = New System.Drawing.Point(88, 18)
        Me._Image1_60.Name = "_Image1_60"
        Me._Image1_60.Size = New System.Drawing.Size(14, 14)
        Me.fraPaleta.Controls.Add(Me._Image1_60)
        Me._Image1_61.BackColor = System.Drawing.Color.FromArgb(223, 255, 128)
        Me._Image1_61.Location = New System.Drawing.Point(88, 34)
        Me._Image1_61.Name = "_Image1_61"
        Me._Image1_61.Size = New System.Drawing.Size(14, 14)
        Me.fraPaleta.Controls.Add(Me._Image1_61)
        Me._Image1_62.BackColor = System.Drawing.Color.FromArgb(153, 204, 0)
        Me._Image1_62.Location = New System.Drawing.Point(88, 50)
        Me._Image1_62.Name = "_Image1_62"
        Me._Image1_62.Size = New System.Drawing.Size(14, 14)
        Me.fraPaleta.Controls.Add(Me._Image1_62)
        Me._Image1_63.BackColor = System.Drawing.Color.FromArgb(179, 204, 102)
        Me._Image1_63.Location = New System.Drawing.Point(88, 66)
        Me._Image1_63.Name = "_Image1_63"
        Me._Image1_63.Size = New System.Drawing.Size(14, 14)
        Me.fraPaleta.Controls.Add(Me._Image1_63)
        Me._Image1_64.BackColor = System.Drawing.Color.FromArgb(115, 153, 0)
        Me._Image1_64.Location = New System.Drawing.Point(88, 82)
        Me._Image1_64.Name = "_Image1_64"
        Me._Image1_64.Size = New System.Drawing.Size(14, 14)
        Me.fraPaleta.Controls.Add(Me._Image1_64)
        Me._Image1_65.BackColor = System.Drawing.Color.FromArgb(134, 153, 76)
        Me._Image1_65.Location = New System.Drawing.Point(88, 98)
        Me._Image1_65.Name = "_Image1_65"
        Me._Image1_65.Size = New System.Drawing.Size(14, 14)
        Me.fraPaleta.Controls.Add(Me._Image1_65)
        Me._Image1_66.BackColor = System.Drawing.Color.FromArgb(96, 128, 0)
        Me._Image1_66.Location = New System.Drawing.Point(88, 114)
        Me._Image1_66.Name = "_Image1_66"
        Me._Image1_66.Size = New System.Drawing.Size(14, 14)
        Me.fraPaleta.Controls.Add(Me._Image1_66)
        Me._Image1_67.BackColor = System.Drawing.Color.FromArgb(112, 128, 64)
        Me._Image1_67.Location = New System.Drawing.Point(88, 130)
        Me._Image1_67.Name = "_Image1_67"
        Me._Image1_67.Size = New System.Drawing.Size(14, 14)
        Me.fraPaleta.Controls.Add(Me._Image1_67)
        Me._Image1_68.BackColor = System.Drawing.Color.FromArgb(57, 76, 0)
        Me._Image1_68.Location = New System.Drawing.Point(88, 146)
        Me._Image1_68.Name = "_Image1_68"
        Me._Image1_68.Size = New System.Drawing.Size(14, 14)
        Me.fraPaleta.Controls.Add(Me._Image1_68)
        Me._Image1_69.BackColor = System.Drawing.Color.FromArgb(67, 76, 38)
        Me._Image1_69.Location = New System.Drawing.Point(88, 162)
        Me._Image1_69.Name = "_Image1_69"
        Me._Image1_69.Size = New System.Drawing.Size(14, 14)
        Me.fraPaleta.Controls.Add(Me._Image1_69)
        Me._Image1_70.BackColor = System.Drawing.Color.FromArgb(128, 255, 0)
        Me._Image1_70.Location = New System.Drawing.Point(104, 18)
        Me._Image1_70.Name = "_Image1_70"
        Me._Image1_70.Size = New System.Drawing.Size(14, 14)
        Me.fraPaleta.Controls.Add(Me._Image1_70)
        Me._Image1_71.BackColor = System.Drawing.Color.FromArgb(191, 255, 128)
        Me._Image1_71.Location = New System.Drawing.Point(104, 34)
        Me._Image1_71.Name = "_Image1_71"
        Me._Image1_71.Size = New System.Drawing.Size(14, 14)
        Me.fraPaleta.Controls.Add(Me._Image1_71)
        Me._Image1_72.BackColor = System.Drawing.Color.FromArgb(102, 204, 0)
        Me._Image1_72.Location = New System.Drawing.Point(104, 50)
        Me._Image1_72.Name = "_Image1_72"
        Me._Image1_72.Size = New System.Drawing.Size(14, 14)
        Me.fraPaleta.Controls.Add(Me._Image1_72)
        Me._Image1_73.BackColor = System.Drawing.Color.FromArgb(153, 204, 102)
        Me._Image1_73.Location = New System.Drawing.Point(104, 66)
        Me._Image1_73.Name = "_Image1_73"
        Me._Image1_73.Size = New System.Drawing.Size(14, 14)
        Me.fraPaleta.Controls.Add(Me._Image1_73)
        Me._Image1_74.BackColor = System.Drawing.Color.FromArgb(76, 153, 0)
        Me._Image1_74.Location = New System.Drawing.Point(104, 82)
        Me._Image1_74.Name = "_Image1_74"
        Me._Image1_74.Size = New System.Drawing.Size(14, 14)
        Me.fraPaleta.Controls.Add(Me._Image1_74)
        Me._Image1_75.BackColor = System.Drawing.Color.FromArgb(115, 153, 76)
        Me._Image1_75.Location = New System.Drawing.Point(104, 98)
        Me._Image1_75.Name = "_Image1_75"
        Me._Image1_75.Size = New System.Drawing.Size(14, 14)
        Me.fraPaleta.Controls.Add(Me._Image1_75)
        Me._Image1_76.BackColor = System.Drawing.Color.FromArgb(64, 128, 0)
        Me._Image1_76.Location = New System.Drawing.Point(104, 114)
        Me._Image1_76.Name = "_Image1_76"
        Me._Image1_76.Size = New System.Drawing.Size(14, 14)
        Me.fraPaleta.Controls.Add(Me._Image1_76)
        Me._Image1_77.BackColor = System.Drawing.Color.FromArgb(96, 128, 64)
        Me._Image1_77.Location = New System.Drawing.Point(104, 130)
        Me._Image1_77.Name = "_Image1_77"
        Me._Image1_77.Size = New System.Drawing.Size(14, 14)
        Me.fraPaleta.Controls.Add(Me._Image1_77)
        Me._Image1_78.BackColor = System.Drawing.Color.FromArgb(38, 76, 0)
        Me._Image1_78.Location = New System.Drawing.Point(104, 146)
        Me._Image1_78.Name = "_Image1_78"
        Me._Image1_78.Size = New System.Drawing.Size(14, 14)
        Me.fraPaleta.Controls.Add(Me._Image1_78)
        Me._Image1_79.BackColor = System.Drawing.Color.FromArgb(57, 76, 38)
        Me._Image1_79.Location = New System.Drawing.Point(104, 162)
        Me._Image1_79.Name = "_Image1_79"
        Me._Image1_79.Size = New System.Drawing.Size(14, 14)
        Me.fraPaleta.Controls.Add(Me._Image1_79)
        Me._Image1_80.BackColor = System.Drawing.Color.FromArgb(64, 255, 0)
        Me._Image1_80.Location = New System.Drawing.Point(120, 18)
        Me._Image1_80.Name = "_Image1_80"
        Me._Image1_80.Size = New System.Drawing.Size(14, 14)
        Me.fraPaleta.Controls.Add(Me._Image1_80)
        Me._Image1_81.BackColor = System.Drawing.Color.FromArgb(159, 255, 128)
        Me._Image1_81.Location = New System.Drawing.Point(120, 34)
        Me._Image1_81.Name = "_Image1_81"
        Me._Image1_81.Size = New System.Drawing.Size(14, 14)
        Me.fraPaleta.Controls.Add(Me._Image1_81)
        Me._Image1_82.BackColor = System.Drawing.Color.FromArgb(51, 204, 0)
        Me._Image1_82.Location = New System.Drawing.Point(120, 50)
        Me._Image1_82.Name = "_Image1_82"
        Me._Image1_82.Size = New System.Drawing.Size(14, 14)
        Me.fraPaleta.Controls.Add(Me._Image1_82)
        Me._Image1_83.BackColor = System.Drawing.Color.FromArgb(128, 204, 102)
        Me._Image1_83.Location = New System.Drawing.Point(120, 66)
        Me._Image1_83.Name = "_Image1_83"
        Me._Image1_83.Size = New System.Drawing.Size(14, 14)
        Me.fraPaleta.Controls.Add(Me._Image1_83)
        Me._Image1_84.BackColor = System.Drawing.Color.FromArgb(38, 153, 0)
        Me._Image1_84.Location = New System.Drawing.Point(120, 82)
        Me._Image1_84.Name = "_Image1_84"
        Me._Image1_84.Size = New System.Drawing.Size(14, 14)
        Me.fraPaleta.Controls.Add(Me._Image1_84)
        Me._Image1_85.BackColor = System.Drawing.Color.FromArgb(96, 153, 76)
        Me._Image1_85.Location = New System.Drawing.Point(120, 98)
        Me._Image1_85.Name = "_Image1_85"
        Me._Image1_85.Size = New System.Drawing.Size(14, 14)
        Me.fraPaleta.Controls.Add(Me._Image1_85)
        Me._Image1_86.BackColor = System.Drawing.Color.FromArgb(32, 128, 0)
        Me._Image1_86.Location = New System.Drawing.Point(120, 114)
        Me._Image1_86.Name = "_Image1_86"
        Me._Image1_86.Size = New System.Drawing.Size(14, 14)
        Me.fraPaleta.Controls.Add(Me._Image1_86)
        Me._Image1_87.BackColor = System.Drawing.Color.FromArgb(80, 128, 64)
        Me._Image1_87.Location = New System.Drawing.Point(120, 130)
        Me._Image1_87.Name = "_Image1_87"
        Me._Image1_87.Size = New System.Drawing.Size(14, 14)
        Me.fraPaleta.Controls.Add(Me._Image1_87)
        Me._Image1_88.BackColor = System.Drawing.Color.FromArgb(19, 76, 0)
        Me._Image1_88.Location = New System.Drawing.Point(120, 146)
        Me._Image1_88.Name = "_Image1_88"
        Me._Image1_88.Size = New System.Drawing.Size(14, 14)
        Me.fraPaleta.Controls.Add(Me._Image1_88)
        Me._Image1_89.BackColor = System.Drawing.Color.FromArgb(48, 76, 38)
        Me._Image1_89.Location = New System.Drawing.Point(120, 162)
        Me._Image1_89.Name = "_Image1_89"
        Me._Image1_89.Size = New System.Drawing.Size(14, 14)
        Me.fraPaleta.Controls.Add(Me._Image1_89)
        Me._Image1_90.BackColor = System.Drawing.Color.FromArgb(0, 255, 0)
        Me._Image1_90.Location = New System.Drawing.Point(136, 18)
        Me._Image1_90.Name = "_Image1_90"
        Me._Image1_90.Size = New System.Drawing.Size(14, 14)
        Me.fraPaleta.Controls.Add(Me._Image1_90)
        Me._Image1_91.BackColor = System.Drawing.Color.FromArgb(128, 255, 128)
        Me._Image1_91.Location = New System.Drawing.Point(136, 34)
        Me._Image1_91.Name = "_Image1_91"
        Me._Image1_91.Size = New System.Drawing.Size(14, 14)
        Me.fraPaleta.Controls.Add(Me._Image1_91)
        Me._Image1_92.BackColor = System.Drawing.Color.FromArgb(0, 204, 0)
        Me._Image1_92.Location = New System.Drawing.Point(136, 50)
        Me._Image1_92.Name = "_Image1_92"
        Me._Image1_92.Size = New System.Drawing.Size(14, 14)
        Me.fraPaleta.Controls.Add(Me._Image1_92)
        Me._Image1_93.BackColor = System.Drawing.Color.FromArgb(102, 204, 102)
        Me._Image1_93.Location = New System.Drawing.Point(136, 66)
        Me._Image1_93.Name = "_Image1_93"
        Me._Image1_93.Size = New System.Drawing.Size(14, 14)
        Me.fraPaleta.Controls.Add(Me._Image1_93)
        Me._Image1_94.BackColor = System.Drawing.Color.FromArgb(0, 153, 0)
        Me._Image1_94.Location = New System.Drawing.Point(136, 82)
        Me._Image1_94.Name = "_Image1_94"
        Me._Image1_94.Size = New System.Drawing.Size(14, 14)
        Me.fraPaleta.Controls.Add(Me._Image1_94)
        Me._Image1_95.BackColor = System.Drawing.Color.FromArgb(76, 153, 76)
        Me._Image1_95.Location = New System.Drawing.Point(136, 98)
        Me._Image1_95.Name = "_Image1_95"
        Me._Image1_95.Size = New System.Drawing.Size(14, 14)
        Me.fraPaleta.Controls.Add(Me._Image1_95)
        Me._Image1_96.BackColor = System.Drawing.Color.FromArgb(0, 128, 0)
        Me._Image1_96.Location = New System.Drawing.Point(136, 114)
        Me._Image1_96.Name = "_Image1_96"
        Me._Image1_96.Size = New System.Drawing.Size(14, 14)
        Me.fraPaleta.Controls.Add(Me._Image1_96)
        Me._Image1_97.BackColor = System.Drawing.Color.FromArgb(64, 128, 64)
        Me._Image1_97.Location = New System.Drawing.Point(136, 130)
        Me._Image1_97.Name = "_Image1_97"
        Me._Image1_97.Size = New System.Drawing.Size(14, 14)
        Me.fraPaleta.Controls.Add(Me._Image1_97)
        Me._Image1_98.BackColor = System.Drawing.Color.FromArgb(0, 76, 0)
        Me._Image1_98.Location = New System.Drawing.Point(136, 146)
        Me._Image1_98.Name = "_Image1_98"
        Me._Image1_98.Size = New System.Drawing.Size(14, 14)
        Me.fraPaleta.Controls.Add(Me._Image1_98)
        Me._Image1_99.BackColor = System.Drawing.Color.FromArgb(38, 76, 38)
        Me._Image1_99.Location = New System.Drawing.Point(136, 162)
        Me._Image1_99.Name = "_Image1_99"
        Me._Image1_99.Size = New System.Drawing.Size(14, 14)
        Me.fraPaleta.Controls.Add(Me._Image1_99)
        Me._Image1_100.BackColor = System.Drawing.Color.FromArgb(0, 255, 64)
        Me._Image1_100.Location = New System.Drawing.Point(152, 18)
        Me._Image1_100.Name = "_Image1_100"
        Me._Image1_100.Size = New System.Drawing.Size(14, 14)
        Me.fraPaleta.Controls.Add(Me._Image1_100)
        Me._Image1_101.BackColor = System.Drawing.Color.FromArgb(128, 255, 159)
        Me._Image1_101.Location = New System.Drawing.Point(152, 34)
        Me._Image1_101.Name = "_Image1_101"
        Me._Image1_101.Size = New System.Drawing.Size(14, 14)
        Me.fraPaleta.Controls.Add(Me._Image1_101)
        Me._Image1_102.BackColor = System.Drawing.Color.FromArgb(0, 204, 51)
        Me._Image1_102.Location = New System.Drawing.Point(152, 50)
        Me._Image1_102.Name = "_Image1_102"
        Me._Image1_102.Size = New System.Drawing.Size(14, 14)
        Me.fraPaleta.Controls.Add(Me._Image1_102)
        Me._Image1_103.BackColor = System.Drawing.Color.FromArgb(102, 204, 128)
        Me._Image1_103.Location = New System.Drawing.Point(152, 66)
        Me._Image1_103.Name = "_Image1_103"
        Me._Image1_103.Size = New System.Drawing.Size(14, 14)
        Me.fraPaleta.Controls.Add(Me._Image1_103)
        Me._Image1_104.BackColor = System.Drawing.Color.FromArgb(0, 153, 38)
        Me._Image1_104.Location = New System.Drawing.Point(152, 82)
        Me._Image1_104.Name = "_Image1_104"
        Me._Image1_104.Size = New System.Drawing.Size(14, 14)
        Me.fraPaleta.Controls.Add(Me._Image1_104)
        Me._Image1_105.BackColor = System.Drawing.Color.FromArgb(76, 153, 96)
        Me._Image1_105.Location = New System.Drawing.Point(152, 98)
        Me._Image1_105.Name = "_Image1_105"
        Me._Image1_105.Size = New System.Drawing.Size(14, 14)
        Me.fraPaleta.Controls.Add(Me._Image1_105)
        Me._Image1_106.BackColor = System.Drawing.Color.FromArgb(0, 128, 32)
        Me._Image1_106.Location = New System.Drawing.Point(152, 114)
        Me._Image1_106.Name = "_Image1_106"
        Me._Image1_106.Size = New System.Drawing.Size(14, 14)
        Me.fraPaleta.Controls.Add(Me._Image1_106)
        Me._Image1_107.BackColor = System.Drawing.Color.FromArgb(64, 128, 80)
        Me._Image1_107.Location = New System.Drawing.Point(152, 130)
        Me._Image1_107.Name = "_Image1_107"
        Me._Image1_107.Size = New System.Drawing.Size(14, 14)
        Me.fraPaleta.Controls.Add(Me._Image1_107)
        Me._Image1_108.BackColor = System.Drawing.Color.FromArgb(0, 76, 19)
        Me._Image1_108.Location = New System.Drawing.Point(152, 146)
        Me._Image1_108.Name = "_Image1_108"
        Me._Image1_108.Size = New System.Drawing.Size(14, 14)
        Me.fraPaleta.Controls.Add(Me._Image1_108)
        Me._Image1_109.BackColor = System.Drawing.Color.FromArgb(38, 76, 48)
        Me._Image1_109.Location = New System.Drawing.Point(152, 162)
        Me._Image1_109.Name = "_Image1_109"
        Me._Image1_109.Size = New System.Drawing.Size(14, 14)
        Me.fraPaleta.Controls.Add(Me._Image1_109)
        Me._Image1_110.BackColor = System.Drawing.Color.FromArgb(0, 255, 128)
        Me._Image1_110.Location = New System.Drawing.Point(168, 18)
        Me._Image1_110.Name = "_Image1_110"
        Me._Image1_110.Size = New System.Drawing.Size(14, 14)
        Me.fraPaleta.Controls.Add(Me._Image1_110)
        Me._Image1_111.BackColor = System.Drawing.Color.FromArgb(128, 255, 191)
        Me._Image1_111.Location = New System.Drawing.Point(168, 34)
        Me._Image1_111.Name = "_Image1_111"
        Me._Image1_111.Size = New System.Drawing.Size(14, 14)
        Me.fraPaleta.Controls.Add(Me._Image1_111)
        Me._Image1_112.BackColor = System.Drawing.Color.FromArgb(0, 204, 102)
        Me._Image1_112.Location = New System.Drawing.Point(168, 50)
        Me._Image1_112.Name = "_Image1_112"
        Me._Image1_112.Size = New System.Drawing.Size(14, 14)
        Me.fraPaleta.Controls.Add(Me._Image1_112)
        Me._Image1_113.BackColor = System.Drawing.Color.FromArgb(102, 204, 153)
        Me._Image1_113.Location = New System.Drawing.Point(168, 66)
        Me._Image1_113.Name = "_Image1_113"
        Me._Image1_113.Size = New System.Drawing.Size(14, 14)
        Me.fraPaleta.Controls.Add(Me._Image1_113)
        Me._Image1_114.BackColor = System.Drawing.Color.FromArgb(0, 153, 76)
        Me._Image1_114.Location = New System.Drawing.Point(168, 82)
        Me._Image1_114.Name = "_Image1_114"
        Me._Image1_114.Size = New System.Drawing.Size(14, 14)
        Me.fraPaleta.Controls.Add(Me._Image1_114)
        Me._Image1_115.BackColor = System.Drawing.Color.FromArgb(76, 153, 115)
        Me._Image1_115.Location = New System.Drawing.Point(168, 98)
        Me._Image1_115.Name = "_Image1_115"
        Me._Image1_115.Size = New System.Drawing.Size(14, 14)
        Me.fraPaleta.Controls.Add(Me._Image1_115)
        Me._Image1_116.BackColor = System.Drawing.Color.FromArgb(0, 128, 64)
        Me._Image1_116.Location = New System.Drawing.Point(168, 114)
        Me._Image1_116.Name = "_Image1_116"
        Me._Image1_116.Size = New System.Drawing.Size(14, 14)
        Me.fraPaleta.Controls.Add(Me._Image1_116)
        Me._Image1_117.BackColor = System.Drawing.Color.FromArgb(64, 128, 96)
        Me._Image1_117.Location = New System.Drawing.Point(168, 130)
        Me._Image1_117.Name = "_Image1_117"
        Me._Image1_117.Size = New System.Drawing.Size(14, 14)
        Me.fraPaleta.Controls.Add(Me._Image1_117)
        Me._Image1_118.BackColor = System.Drawing.Color.FromArgb(0, 76, 38)
        Me._Image1_118.Location = New System.Drawing.Point(168, 146)
        Me._Image1_118.Name = "_Image1_118"
        Me._Image1_118.Size = New System.Drawing.Size(14, 14)
        Me.fraPaleta.Controls.Add(Me._Image1_118)
        Me._Image1_119.BackColor = System.Drawing.Color.FromArgb(38, 76, 57)
        Me._Image1_119.Location = New System.Drawing.Point(168, 162)
        Me._Image1_119.Name = "_Image1_119"
        Me._Image1_119.Size = New System.Drawing.Size(14, 14)
        Me.fraPaleta.Controls.Add(Me._Image1_119)
        Me._Image1_120.BackColor = System.Drawing.Color.FromArgb(0, 255, 191)
        Me._Image1_120.Location = New System.Drawing.Point(184, 18)
        Me._Image1_120.Name = "_Image1_120"
        Me._Image1_120.Size = New System.Drawing.Size(14, 14)
        Me.fraPaleta.Controls.Add(Me._Image1_120)
        Me._Image1_121.BackColor = System.Drawing.Color.FromArgb(128, 255, 223)
        Me._Image1_121.Location = New System.Drawing.Point(184, 34)
        Me._Image1_121.Name = "_Image1_121"
        Me._Image1_121.Size = New System.Drawing.Size(14, 14)
        Me.fraPaleta.Controls.Add(Me._Image1_121)
        Me._Image1_122.BackColor = System.Drawing.Color.FromArgb(0, 204, 153)
        Me._Image1_122.Location = New System.Drawing.Point(184, 50)
        Me._Image1_122.Name = "_Image1_122"
        Me._Image1_122.Size = New System.Drawing.Size(14, 14)
        Me.fraPaleta.Controls.Add(Me._Image1_122)
        Me._Image1_123.BackColor = System.Drawing.Color.FromArgb(102, 204, 179)
        Me._Image1_123.Location = New System.Drawing.Point(184, 66)
        Me._Image1_123.Name = "_Image1_123"
        Me._Image1_123.Size = New System.Drawing.Size(14, 14)
        Me.fraPaleta.Controls.Add(Me._Image1_123)
        Me._Image1_124.BackColor = System.Drawing.Color.FromArgb(0, 153, 115)
        Me._Image1_124.Location = New System.Drawing.Point(184, 82)
        Me._Image1_124.Name = "_Image1_124"
        Me._Image1_124.Size = New System.Drawing.Size(14, 14)
        Me.fraPaleta.Controls.Add(Me._Image1_124)
        Me._Image1_125.BackColor = System.Drawing.Color.FromArgb(76, 153, 134)
        Me._Image1_125.Location = New System.Drawing.Point(184, 98)
        Me._Image1_125.Name = "_Image1_125"
        Me._Image1_125.Size = New System.Drawing.Size(14, 14)
        Me.fraPaleta.Controls.Add(Me._Image1_125)
        Me._Image1_126.BackColor = System.Drawing.Color.FromArgb(0, 128, 96)
        Me._Image1_126.Location = New System.Drawing.Point(184, 114)
        Me._Image1_126.Name = "_Image1_126"
        Me._Image1_126.Size = New System.Drawing.Size(14, 14)
        Me.fraPaleta.Controls.Add(Me._Image1_126)
        Me._Image1_127.BackColor = System.Drawing.Color.FromArgb(64, 128, 112)
        Me._Image1_127.Location = New System.Drawing.Point(184, 130)
        Me._Image1_127.Name = "_Image1_127"
        Me._Image1_127.Size = New System.Drawing.Size(14, 14)
        Me.fraPaleta.Controls.Add(Me._Image1_127)
        Me._Image1_128.BackColor = System.Drawing.Color.FromArgb(0, 76, 57)
        Me._Image1_128.Location = New System.Drawing.Point(184, 146)
        Me._Image1_128.Name = "_Image1_128"
        Me._Image1_128.Size = New System.Drawing.Size(14, 14)
        Me.fraPaleta.Controls.Add(Me._Image1_128)
        Me._Image1_129.BackColor = System.Drawing.Color.FromArgb(38, 76, 67)
        Me._Image1_129.Location = New System.Drawing.Point(184, 162)
        Me._Image1_129.Name = "_Image1_129"
        Me._Image1_129.Size = New System.Drawing.Size(14, 14)
        Me.fraPaleta.Controls.Add(Me._Image1_129)
        Me._Image1_130.BackColor = System.Drawing.Color.FromArgb(0, 255, 255)
        Me._Image1_130.Location = New System.Drawing.Point(200, 18)
        Me._Image1_130.Name = "_Image1_130"
        Me._Image1_130.Size = New System.Drawing.Size(14, 14)
        Me.fraPaleta.Controls.Add(Me._Image1_130)
        Me._Image1_131.BackColor = System.Drawing.Color.FromArgb(128, 255, 255)
        Me._Image1_131.Location = New System.Drawing.Point(200, 34)
        Me._Image1_131.Name = "_Image1_131"
        Me._Image1_131.Size = New System.Drawing.Size(14, 14)
        Me.fraPaleta.Controls.Add(Me._Image1_131)
        Me._Image1_132.BackColor = System.Drawing.Color.FromArgb(0, 204, 204)
        Me._Image1_132.Location = New System.Drawing.Point(200, 50)
        Me._Image1_132.Name = "_Image1_132"
        Me._Image1_132.Size = New System.Drawing.Size(14, 14)
        Me.fraPaleta.Controls.Add(Me._Image1_132)
        Me._Image1_133.BackColor = System.Drawing.Color.FromArgb(102, 204, 204)
        Me._Image1_133.Location = New System.Drawing.Point(200, 66)
        Me._Image1_133.Name = "_Image1_133"
        Me._Image1_133.Size = New System.Drawing.Size(14, 14)
        Me.fraPaleta.Controls.Add(Me._Image1_133)
        Me._Image1_134.BackColor = System.Drawing.Color.FromArgb(0, 153, 153)
        Me._Image1_134.Location = New System.Drawing.Point(200, 82)
        Me._Image1_134.Name = "_Image1_134"
        Me._Image1_134.Size = New System.Drawing.Size(14, 14)
        Me.fraPaleta.Controls.Add(Me._Image1_134)
        Me._Image1_135.BackColor = System.Drawing.Color.FromArgb(76, 153, 153)
        Me._Image1_135.Location = New System.Drawing.Point(200, 98)
        Me._Image1_135.Name = "_Image1_135"
        Me._Image1_135.Size = New System.Drawing.Size(14, 14)
        Me.fraPaleta.Controls.Add(Me._Image1_135)
        Me._Image1_136.BackColor = System.Drawing.Color.FromArgb(0, 128, 128)
        Me._Image1_136.Location = New System.Drawing.Point(200, 114)
        Me._Image1_136.Name = "_Image1_136"
        Me._Image1_136.Size = New System.Drawing.Size(14, 14)
        Me.fraPaleta.Controls.Add(Me._Image1_136)
        Me._Image1_137.BackColor = System.Drawing.Color.FromArgb(64, 128, 128)
        Me._Image1_137.Location = New System.Drawing.Point(200, 130)
        Me._Image1_137.Name = "_Image1_137"
        Me._Image1_137.Size = New System.Drawing.Size(14, 14)
        Me.fraPaleta.Controls.Add(Me._Image1_137)
        Me._Image1_138.BackColor = System.Drawing.Color.FromArgb(0, 76, 76)
        Me._Image1_138.Location = New System.Drawing.Point(200, 146)
        Me._Image1_138.Name = "_Image1_138"
        Me._Image1_138.Size = New System.Drawing.Size(14, 14)
        Me.fraPaleta.Controls.Add(Me._Image1_138)
        Me._Image1_139.BackColor = System.Drawing.Color.FromArgb(38, 76, 76)
        Me._Image1_139.Location = New System.Drawing.Point(200, 162)
        Me._Image1_139.Name = "_Image1_139"
        Me._Image1_139.Size = New System.Drawing.Size(14, 14)
        Me.fraPaleta.Controls.Add(Me._Image1_139)
        Me._Image1_140.BackColor = System.Drawing.Color.FromArgb(0, 191, 255)
        Me._Image1_140.Location = New System.Drawing.Point(216, 18)
        Me._Image1_140.Name = "_Image1_140"
        Me._Image1_140.Size = New System.Drawing.Size(14, 14)
        Me.fraPaleta.Controls.Add(Me._Image1_140)
        Me._Image1_141.BackColor = System.Drawing.Color.FromArgb(128, 223, 255)
        Me._Image1_141.Location = New System.Drawing.Point(216, 34)
        Me._Image1_141.Name = "_Image1_141"
        Me._Image1_141.Size = New System.Drawing.Size(14, 14)
        Me.fraPaleta.Controls.Add(Me._Image1_141)
        Me._Image1_142.BackColor = System.Drawing.Color.FromArgb(0, 153, 204)
        Me._Image1_142.Location = New System.Drawing.Point(216, 50)
        Me._Image1_142.Name = "_Image1_142"
        Me._Image1_142.Size = New System.Drawing.Size(14, 14)
        Me.fraPaleta.Controls.Add(Me._Image1_142)
        Me._Image1_143.BackColor = System.Drawing.Color.FromArgb(102, 179, 204)
        Me._Image1_143.Location = New System.Drawing.Point(216, 66)
        Me._Image1_143.Name = "_Image1_143"
        Me._Image1_143.Size = New System.Drawing.Size(14, 14)
        Me.fraPaleta.Controls.Add(Me._Image1_143)
        Me._Image1_144.BackColor = System.Drawing.Color.FromArgb(0, 115, 153)
        Me._Image1_144.Location = New System.Drawing.Point(216, 82)
        Me._Image1_144.Name = "_Image1_144"
        Me._Image1_144.Size = New System.Drawing.Size(14, 14)
        Me.fraPaleta.Controls.Add(Me._Image1_144)
        Me._Image1_145.BackColor = System.Drawing.Color.FromArgb(76, 134, 153)
        Me._Image1_145.Location = New System.Drawing.Point(216, 98)
        Me._Image1_145.Name = "_Image1_145"
        Me._Image1_145.Size = New System.Drawing.Size(14, 14)
        Me.fraPaleta.Controls.Add(Me._Image1_145)
        Me._Image1_146.BackColor = System.Drawing.Color.FromArgb(0, 96, 128)
        Me._Image1_146.Location = New System.Drawing.Point(216, 114)
        Me._Image1_146.Name = "_Image1_146"
        Me._Image1_146.Size = New System.Drawing.Size(14, 14)
        Me.fraPaleta.Controls.Add(Me._Image1_146)
        Me._Image1_147.BackColor = System.Drawing.Color.FromArgb(64, 112, 128)
        Me._Image1_147.Location = New System.Drawing.Point(216, 130)
        Me._Image1_147.Name = "_Image1_147"
        Me._Image1_147.Size = New System.Drawing.Size(14, 14)
        Me.fraPaleta.Controls.Add(Me._Image1_147)
        Me._Image1_148.BackColor = System.Drawing.Color.FromArgb(0, 57, 76)
        Me._Image1_148.Location = New System.Drawing.Point(216, 146)
        Me._Image1_148.Name = "_Image1_148"
        Me._Image1_148.Size = New System.Drawing.Size(14, 14)
        Me.fraPaleta.Controls.Add(Me._Image1_148)
        Me._Image1_149.BackColor = System.Drawing.Color.FromArgb(38, 67, 76)
        Me._Image1_149.Location = New System.Drawing.Point(216, 162)
        Me._Image1_149.Name = "_Image1_149"
        Me._Image1_149.Size = New System.Drawing.Size(14, 14)
        Me.fraPaleta.Controls.Add(Me._Image1_149)
        Me._Image1_150.BackColor = System.Drawing.Color.FromArgb(0, 128, 255)
        Me._Image1_150.Location = New System.Drawing.Point(232, 18)
        Me._Image1_150.Name = "_Image1_150"
        Me._Image1_150.Size = New System.Drawing.Size(14, 14)
        Me.fraPaleta.Controls.Add(Me._Image1_150)
        Me._Image1_151.BackColor = System.Drawing.Color.FromArgb(128, 191, 255)
        Me._Image1_151.Location = New System.Drawing.Point(232, 34)
        Me._Image1_151.Name = "_Image1_151"
        Me._Image1_151.Size = New System.Drawing.Size(14, 14)
        Me.fraPaleta.Controls.Add(Me._Image1_151)
        Me._Image1_152.BackColor = System.Drawing.Color.FromArgb(0, 102, 204)
        Me._Image1_152.Location = New System.Drawing.Point(232, 50)
        Me._Image1_152.Name = "_Image1_152"
        Me._Image1_152.Size = New System.Drawing.Size(14, 14)
        Me.fraPaleta.Controls.Add(Me._Image1_152)
        Me._Image1_153.BackColor = System.Drawing.Color.FromArgb(102, 153, 204)
        Me._Image1_153.Location = New System.Drawing.Point(232, 66)
        Me._Image1_153.Name = "_Image1_153"
        Me._Image1_153.Size = New System.Drawing.Size(14, 14)
        Me.fraPaleta.Controls.Add(Me._Image1_153)
        Me._Image1_154.BackColor = System.Drawing.Color.FromArgb(0, 76, 153)
        Me._Image1_154.Location = New System.Drawing.Point(232, 82)
        Me._Image1_154.Name = "_Image1_154"
        Me._Image1_154.Size = New System.Drawing.Size(14, 14)
        Me.fraPaleta.Controls.Add(Me._Image1_154)
        Me._Image1_155.BackColor = System.Drawing.Color.FromArgb(76, 115, 153)
        Me._Image1_155.Location = New System.Drawing.Point(232, 98)
        Me._Image1_155.Name = "_Image1_155"
        Me._Image1_155.Size = New System.Drawing.Size(14, 14)
        Me.fraPaleta.Controls.Add(Me._Image1_155)
        Me._Image1_156.BackColor = System.Drawing.Color.FromArgb(0, 64, 128)
        Me._Image1_156.Location = New System.Drawing.Point(232, 114)
        Me._Image1_156.Name = "_Image1_156"
        Me._Image1_156.Size = New System.Drawing.Size(14, 14)
        Me.fraPaleta.Controls.Add(Me._Image1_156)
        Me._Image1_157.BackColor = System.Drawing.Color.FromArgb(64, 96, 128)
        Me._Image1_157.Location = New System.Drawing.Point(232, 130)
        Me._Image1_157.Name = "_Image1_157"
        Me._Image1_157.Size = New System.Drawing.Size(14, 14)
        Me.fraPaleta.Controls.Add(Me._Image1_157)
        Me._Image1_158.BackColor = System.Drawing.Color.FromArgb(0, 38, 76)
        Me._Image1_158.Location = New System.Drawing.Point(232, 146)
        Me._Image1_158.Name = "_Image1_158"
        Me._Image1_158.Size = New System.Drawing.Size(14, 14)
        Me.fraPaleta.Controls.Add(Me._Image1_158)
        Me._Image1_159.BackColor = System.Drawing.Color.FromArgb(38, 57, 76)
        Me._Image1_159.Location = New System.Drawing.Point(232, 162)
        Me._Image1_159.Name = "_Image1_159"
        Me._Image1_159.Size = New System.Drawing.Size(14, 14)
        Me.fraPaleta.Controls.Add(Me._Image1_159)
        Me._Image1_160.BackColor = System.Drawing.Color.FromArgb(0, 64, 255)
        Me._Image1_160.Location = New System.Drawing.Point(248, 18)
        Me._Image1_160.Name = "_Image1_160"
        Me._Image1_160.Size = New System.Drawing.Size(14, 14)
        Me.fraPaleta.Controls.Add(Me._Image1_160)
        Me._Image1_161.BackColor = System.Drawing.Color.FromArgb(128, 159, 255)
        Me._Image1_161.Location = New System.Drawing.Point(248, 34)
        Me._Image1_161.Name = "_Image1_161"
        Me._Image1_161.Size = New System.Drawing.Size(14, 14)
        Me.fraPaleta.Controls.Add(Me._Image1_161)
        Me._Image1_162.BackColor = System.Drawing.Color.FromArgb(0, 51, 204)
        Me._Image1_162.Location = New System.Drawing.Point(248, 50)
        Me._Image1_162.Name = "_Image1_162"
        Me._Image1_162.Size = New System.Drawing.Size(14, 14)
        Me.fraPaleta.Controls.Add(Me._Image1_162)
        Me._Image1_163.BackColor = System.Drawing.Color.FromArgb(102, 128, 204)
        Me._Image1_163.Location = New System.Drawing.Point(248, 66)
        Me._Image1_163.Name = "_Image1_163"
        Me._Image1_163.Size = New System.Drawing.Size(14, 14)
        Me.fraPaleta.Controls.Add(Me._Image1_163)
        Me._Image1_164.BackColor = System.Drawing.Color.FromArgb(0, 38, 153)
        Me._Image1_164.Location = New System.Drawing.Point(248, 82)
        Me._Image1_164.Name = "_Image1_164"
        Me._Image1_164.Size = New System.Drawing.Size(14, 14)
        Me.fraPaleta.Controls.Add(Me._Image1_164)
        Me._Image1_165.BackColor = System.Drawing.Color.FromArgb(76, 96, 153)
        Me._Image1_165.Location = New System.Drawing.Point(248, 98)
        Me._Image1_165.Name = "_Image1_165"
        Me._Image1_165.Size = New System.Drawing.Size(14, 14)
        Me.fraPaleta.Controls.Add(Me._Image1_165)
        Me._Image1_166.BackColor = System.Drawing.Color.FromArgb(0, 32, 128)
        Me._Image1_166.Location = New System.Drawing.Point(248, 114)
        Me._Image1_166.Name = "_Image1_166"
        Me._Image1_166.Size = New System.Drawing.Size(14, 14)
        Me.fraPaleta.Controls.Add(Me._Image1_166)
        Me._Image1_167.BackColor = System.Drawing.Color.FromArgb(64, 80, 128)
        Me._Image1_167.Location = New System.Drawing.Point(248, 130)
        Me._Image1_167.Name = "_Image1_167"
        Me._Image1_167.Size = New System.Drawing.Size(14, 14)
        Me.fraPaleta.Controls.Add(Me._Image1_167)
        Me._Image1_168.BackColor = System.Drawing.Color.FromArgb(0, 19, 76)
        Me._Image1_168.Location = New System.Drawing.Point(248, 146)
        Me._Image1_168.Name = "_Image1_168"
        Me._Image1_168.Size = New System.Drawing.Size(14, 14)
        Me.fraPaleta.Controls.Add(Me._Image1_168)
        Me._Image1_169.BackColor = System.Drawing.Color.FromArgb(38, 48, 76)
        Me._Image1_169.Location = New System.Drawing.Point(248, 162)
        Me._Image1_169.Name = "_Image1_169"
        Me._Image1_169.Size = New System.Drawing.Size(14, 14)
        Me.fraPaleta.Controls.Add(Me._Image1_169)
        Me._Image1_170.BackColor = System.Drawing.Color.FromArgb(0, 0, 255)
        Me._Image1_170.Location = New System.Drawing.Point(264, 18)
        Me._Image1_170.Name = "_Image1_170"
        Me._Image1_170.Size = New System.Drawing.Size(14, 14)
        Me.fraPaleta.Controls.Add(Me._Image1_170)
        Me._Image1_171.BackColor = System.Drawing.Color.FromArgb(128, 128, 255)
        Me._Image1_171.Location = New System.Drawing.Point(264, 34)
        Me._Image1_171.Name = "_Image1_171"
        Me._Image1_171.Size = New System.Drawing.Size(14, 14)
        Me.fraPaleta.Controls.Add(Me._Image1_171)
        Me._Image1_172.BackColor = System.Drawing.Color.FromArgb(0, 0, 204)
        Me._Image1_172.Location = New System.Drawing.Point(264, 50)
        Me._Image1_172.Name = "_Image1_172"
        Me._Image1_172.Size = New System.Drawing.Size(14, 14)
        Me.fraPaleta.Controls.Add(Me._Image1_172)
        Me._Image1_173.BackColor = System.Drawing.Color.FromArgb(102, 102, 204)
        Me._Image1_173.Location = New System.Drawing.Point(264, 66)
        Me._Image1_173.Name = "_Image1_173"
        Me._Image1_173.Size = New System.Drawing.Size(14, 14)
        Me.fraPaleta.Controls.Add(Me._Image1_173)
        Me._Image1_174.BackColor = System.Drawing.Color.FromArgb(0, 0, 153)
        Me._Image1_174.Location = New System.Drawing.Point(264, 82)
        Me._Image1_174.Name = "_Image1_174"
        Me._Image1_174.Size = New System.Drawing.Size(14, 14)
        Me.fraPaleta.Controls.Add(Me._Image1_174)
        Me._Image1_175.BackColor = System.Drawing.Color.FromArgb(76, 76, 153)
        Me._Image1_175.Location = New System.Drawing.Point(264, 98)
        Me._Image1_175.Name = "_Image1_175"
        Me._Image1_175.Size = New System.Drawing.Size(14, 14)
        Me.fraPaleta.Controls.Add(Me._Image1_175)
        Me._Image1_176.BackColor = System.Drawing.Color.FromArgb(0, 0, 128)
        Me._Image1_176.Location = New System.Drawing.Point(264, 114)
        Me._Image1_176.Name = "_Image1_176"
        Me._Image1_176.Size = New System.Drawing.Size(14, 14)
        Me.fraPaleta.Controls.Add(Me._Image1_176)
        Me._Image1_177.BackColor = System.Drawing.Color.FromArgb(64, 64, 128)
        Me._Image1_177.Location = New System.Drawing.Point(264, 130)
        Me._Image1_177.Name = "_Image1_177"
        Me._Image1_177.Size = New System.Drawing.Size(14, 14)
        Me.fraPaleta.Controls.Add(Me._Image1_177)
        Me._Image1_178.BackColor = System.Drawing.Color.FromArgb(0, 0, 76)
        Me._Image1_178.Location = New System.Drawing.Point(264, 146)
        Me._Image1_178.Name = "_Image1_178"
        Me._Image1_178.Size = New System.Drawing.Size(14, 14)
        Me.fraPaleta.Controls.Add(Me._Image1_178)
        Me._Image1_179.BackColor = System.Drawing.Color.FromArgb(38, 38, 76)
        Me._Image1_179.Location = New System.Drawing.Point(264, 162)
        Me._Image1_179.Name = "_Image1_179"
        Me._Image1_179.Size = New System.Drawing.Size(14, 14)
        Me.fraPaleta.Controls.Add(Me._Image1_179)
        Me._Image1_180.BackColor = System.Drawing.Color.FromArgb(64, 0, 255)
        Me._Image1_180.Location = New System.Drawing.Point(280, 18)
        Me._Image1_180.Name = "_Image1_180"
        Me._Image1_180.Size = New System.Drawing.Size(14, 14)
        Me.fraPaleta.Controls.Add(Me._Image1_180)
        Me._Image1_181.BackColor = System.Drawing.Color.FromArgb(159, 128, 255)
        Me._Image1_181.Location = New System.Drawing.Point(280, 34)
        Me._Image1_181.Name = "_Image1_181"
        Me._Image1_181.Size = New System.Drawing.Size(14, 14)
        Me.fraPaleta.Controls.Add(Me._Image1_181)
        Me._Image1_182.BackColor = System.Drawing.Color.FromArgb(51, 0, 204)
        Me._Image1_182.Location = New System.Drawing.Point(280, 50)
        Me._Image1_182.Name = "_Image1_182"
        Me._Image1_182.Size = New System.Drawing.Size(14, 14)
        Me.fraPaleta.Controls.Add(Me._Image1_182)
        Me._Image1_183.BackColor = System.Drawing.Color.FromArgb(128, 102, 204)
        Me._Image1_183.Location = New System.Drawing.Point(280, 66)
        Me._Image1_183.Name = "_Image1_183"
        Me._Image1_183.Size = New System.Drawing.Size(14, 14)
        Me.fraPaleta.Controls.Add(Me._Image1_183)
        Me._Image1_184.BackColor = System.Drawing.Color.FromArgb(38, 0, 153)
        Me._Image1_184.Location = New System.Drawing.Point(280, 82)
        Me._Image1_184.Name = "_Image1_184"
        Me._Image1_184.Size = New System.Drawing.Size(14, 14)
        Me.fraPaleta.Controls.Add(Me._Image1_184)
        Me._Image1_185.BackColor = System.Drawing.Color.FromArgb(96, 76, 153)
        Me._Image1_185.Location = New System.Drawing.Point(280, 98)
        Me._Image1_185.Name = "_Image1_185"
        Me._Image1_185.Size = New System.Drawing.Size(14, 14)
        Me.fraPaleta.Controls.Add(Me._Image1_185)
        Me._Image1_186.BackColor = System.Drawing.Color.FromArgb(32, 0, 128)
        Me._Image1_186.Location = New System.Drawing.Point(280, 114)
        Me._Image1_186.Name = "_Image1_186"
        Me._Image1_186.Size = New System.Drawing.Size(14, 14)
        Me.fraPaleta.Controls.Add(Me._Image1_186)
        Me._Image1_187.BackColor = System.Drawing.Color.FromArgb(80, 64, 128)
        Me._Image1_187.Location = New System.Drawing.Point(280, 130)
        Me._Image1_187.Name = "_Image1_187"
        Me._Image1_187.Size = New System.Drawing.Size(14, 14)
        Me.fraPaleta.Controls.Add(Me._Image1_187)
        Me._Image1_188.BackColor = System.Drawing.Color.FromArgb(19, 0, 76)
        Me._Image1_188.Location = New System.Drawing.Point(280, 146)
        Me._Image1_188.Name = "_Image1_188"
        Me._Image1_188.Size = New System.Drawing.Size(14, 14)
        Me.fraPaleta.Controls.Add(Me._Image1_188)
        Me._Image1_189.BackColor = System.Drawing.Color.FromArgb(48, 38, 76)
        Me._Image1_189.Location = New System.Drawing.Point(280, 162)
        Me._Image1_189.Name = "_Image1_189"
        Me._Image1_189.Size = New System.Drawing.Size(14, 14)
        Me.fraPaleta.Controls.Add(Me._Image1_189)
        Me._Image1_190.BackColor = System.Drawing.Color.FromArgb(128, 0, 255)
        Me._Image1_190.Location = New System.Drawing.Point(296, 18)
        Me._Image1_190.Name = "_Image1_190"
        Me._Image1_190.Size = New System.Drawing.Size(14, 14)
        Me.fraPaleta.Controls.Add(Me._Image1_190)
        Me._Image1_191.BackColor = System.Drawing.Color.FromArgb(191, 128, 255)
        Me._Image1_191.Location = New System.Drawing.Point(296, 34)
        Me._Image1_191.Name = "_Image1_191"
        Me._Image1_191.Size = New System.Drawing.Size(14, 14)
        Me.fraPaleta.Controls.Add(Me._Image1_191)
        Me._Image1_192.BackColor = System.Drawing.Color.FromArgb(102, 0, 204)
        Me._Image1_192.Location = New System.Drawing.Point(296, 50)
        Me._Image1_192.Name = "_Image1_192"
        Me._Image1_192.Size = New System.Drawing.Size(14, 14)
        Me.fraPaleta.Controls.Add(Me._Image1_192)
        Me._Image1_193.BackColor = System.Drawing.Color.FromArgb(153, 102, 204)
        Me._Image1_193.Location = New System.Drawing.Point(296, 66)
        Me._Image1_193.Name = "_Image1_193"
        Me._Image1_193.Size = New System.Drawing.Size(14, 14)
        Me.fraPaleta.Controls.Add(Me._Image1_193)
        Me._Image1_194.BackColor = System.Drawing.Color.FromArgb(76, 0, 153)
        Me._Image1_194.Location = New System.Drawing.Point(296, 82)
        Me._Image1_194.Name = "_Image1_194"
        Me._Image1_194.Size = New System.Drawing.Size(14, 14)
        Me.fraPaleta.Controls.Add(Me._Image1_194)
        Me._Image1_195.BackColor = System.Drawing.Color.FromArgb(115, 76, 153)
        Me._Image1_195.Location = New System.Drawing.Point(296, 98)
        Me._Image1_195.Name = "_Image1_195"
        Me._Image1_195.Size = New System.Drawing.Size(14, 14)
        Me.fraPaleta.Controls.Add(Me._Image1_195)
        Me._Image1_196.BackColor = System.Drawing.Color.FromArgb(64, 0, 128)
        Me._Image1_196.Location = New System.Drawing.Point(296, 114)
        Me._Image1_196.Name = "_Image1_196"
        Me._Image1_196.Size = New System.Drawing.Size(14, 14)
        Me.fraPaleta.Controls.Add(Me._Image1_196)
        Me._Image1_197.BackColor = System.Drawing.Color.FromArgb(96, 64, 128)
        Me._Image1_197.Location = New System.Drawing.Point(296, 130)
        Me._Image1_197.Name = "_Image1_197"
        Me._Image1_197.Size = New System.Drawing.Size(14, 14)
        Me.fraPaleta.Controls.Add(Me._Image1_197)
        Me._Image1_198.BackColor = System.Drawing.Color.FromArgb(38, 0, 76)
        Me._Image1_198.Location = New System.Drawing.Point(296, 146)
        Me._Image1_198.Name = "_Image1_198"
        Me._Image1_198.Size = New System.Drawing.Size(14, 14)
        Me.fraPaleta.Controls.Add(Me._Image1_198)
        Me._Image1_199.BackColor = System.Drawing.Color.FromArgb(57, 38, 76)
        Me._Image1_199.Location = New System.Drawing.Point(296, 162)
        Me._Image1_199.Name = "_Image1_199"
        Me._Image1_199.Size = New System.Drawing.Size(14, 14)
        Me.fraPaleta.Controls.Add(Me._Image1_199)
        Me._Image1_200.BackColor = System.Drawing.Color.FromArgb(191, 0, 255)
        Me._Image1_200.Location = New System.Drawing.Point(312, 18)
        Me._Image1_200.Name = "_Image1_200"
        Me._Image1_200.Size = New System.Drawing.Size(14, 14)
        Me.fraPaleta.Controls.Add(Me._Image1_200)
        Me._Image1_201.BackColor = System.Drawing.Color.FromArgb(223, 128, 255)
        Me._Image1_201.Location = New System.Drawing.Point(312, 34)
        Me._Image1_201.Name = "_Image1_201"
        Me._Image1_201.Size = New System.Drawing.Size(14, 14)
        Me.fraPaleta.Controls.Add(Me._Image1_201)
        Me._Image1_202.BackColor = System.Drawing.Color.FromArgb(153, 0, 204)
        Me._Image1_202.Location = New System.Drawing.Point(312, 50)
        Me._Image1_202.Name = "_Image1_202"
        Me._Image1_202.Size = New System.Drawing.Size(14, 14)
        Me.fraPaleta.Controls.Add(Me._Image1_202)
        Me._Image1_203.BackColor = System.Drawing.Color.FromArgb(179, 102, 204)
        Me._Image1_203.Location = New System.Drawing.Point(312, 66)
        Me._Image1_203.Name = "_Image1_203"
        Me._Image1_203.Size = New System.Drawing.Size(14, 14)
        Me.fraPaleta.Controls.Add(Me._Image1_203)
        Me._Image1_204.BackColor = System.Drawing.Color.FromArgb(115, 0, 153)
        Me._Image1_204.Location = New System.Drawing.Point(312, 82)
        Me._Image1_204.Name = "_Image1_204"
        Me._Image1_204.Size = New System.Drawing.Size(14, 14)
        Me.fraPaleta.Controls.Add(Me._Image1_204)
        Me._Image1_205.BackColor = System.Drawing.Color.FromArgb(134, 76, 153)
        Me._Image1_205.Location = New System.Drawing.Point(312, 98)
        Me._Image1_205.Name = "_Image1_205"
        Me._Image1_205.Size = New System.Drawing.Size(14, 14)
        Me.fraPaleta.Controls.Add(Me._Image1_205)
        Me._Image1_206.BackColor = System.Drawing.Color.FromArgb(96, 0, 128)
        Me._Image1_206.Location = New System.Drawing.Point(312, 114)
        Me._Image1_206.Name = "_Image1_206"
        Me._Image1_206.Size = New System.Drawing.Size(14, 14)
        Me.fraPaleta.Controls.Add(Me._Image1_206)
        Me._Image1_207.BackColor = System.Drawing.Color.FromArgb(112, 64, 128)
        Me._Image1_207.Location = New System.Drawing.Point(312, 130)
        Me._Image1_207.Name = "_Image1_207"
        Me._Image1_207.Size = New System.Drawing.Size(14, 14)
        Me.fraPaleta.Controls.Add(Me._Image1_207)
        Me._Image1_208.BackColor = System.Drawing.Color.FromArgb(57, 0, 76)
        Me._Image1_208.Location = New System.Drawing.Point(312, 146)
        Me._Image1_208.Name = "_Image1_208"
        Me._Image1_208.Size = New System.Drawing.Size(14, 14)
        Me.fraPaleta.Controls.Add(Me._Image1_208)
        Me._Image1_209.BackColor = System.Drawing.Color.FromArgb(67, 38, 76)
        Me._Image1_209.Location = New System.Drawing.Point(312, 162)
        Me._Image1_209.Name = "_Image1_209"
        Me._Image1_209.Size = New System.Drawing.Size(14, 14)
        Me.fraPaleta.Controls.Add(Me._Image1_209)
        Me._Image1_210.BackColor = System.Drawing.Color.FromArgb(255, 0, 255)
        Me._Image1_210.Location = New System.Drawing.Point(328, 18)
        Me._Image1_210.Name = "_Image1_210"
        Me._Image1_210.Size = New System.Drawing.Size(14, 14)
        Me.fraPaleta.Controls.Add(Me._Image1_210)
        Me._Image1_211.BackColor = System.Drawing.Color.FromArgb(255, 128, 255)
        Me._Image1_211.Location = New System.Drawing.Point(328, 34)
        Me._Image1_211.Name = "_Image1_211"
        Me._Image1_211.Size = New System.Drawing.Size(14, 14)
        Me.fraPaleta.Controls.Add(Me._Image1_211)
        Me._Image1_212.BackColor = System.Drawing.Color.FromArgb(204, 0, 204)
        Me._Image1_212.Location = New System.Drawing.Point(328, 50)
        Me._Image1_212.Name = "_Image1_212"
        Me._Image1_212.Size = New System.Drawing.Size(14, 14)
        Me.fraPaleta.Controls.Add(Me._Image1_212)
        Me._Image1_213.BackColor = System.Drawing.Color.FromArgb(204, 102, 204)
        Me._Image1_213.Location = New System.Drawing.Point(328, 66)
        Me._Image1_213.Name = "_Image1_213"
        Me._Image1_213.Size = New System.Drawing.Size(14, 14)
        Me.fraPaleta.Controls.Add(Me._Image1_213)
        Me._Image1_214.BackColor = System.Drawing.Color.FromArgb(153, 0, 153)
        Me._Image1_214.Location = New System.Drawing.Point(328, 82)
        Me._Image1_214.Name = "_Image1_214"
        Me._Image1_214.Size = New System.Drawing.Size(14, 14)
        Me.fraPaleta.Controls.Add(Me._Image1_214)
        Me._Image1_215.BackColor = System.Drawing.Color.FromArgb(153, 76, 153)
        Me._Image1_215.Location = New System.Drawing.Point(328, 98)
        Me._Image1_215.Name = "_Image1_215"
        Me._Image1_215.Size = New System.Drawing.Size(14, 14)
        Me.fraPaleta.Controls.Add(Me._Image1_215)
        Me._Image1_216.BackColor = System.Drawing.Color.FromArgb(128, 0, 128)
        Me._Image1_216.Location = New System.Drawing.Point(328, 114)
        Me._Image1_216.Name = "_Image1_216"
        Me._Image1_216.Size = New System.Drawing.Size(14, 14)
        Me.fraPaleta.Controls.Add(Me._Image1_216)
        Me._Image1_217.BackColor = System.Drawing.Color.FromArgb(128, 64, 128)
        Me._Image1_217.Location = New System.Drawing.Point(328, 130)
        Me._Image1_217.Name = "_Image1_217"
        Me._Image1_217.Size = New System.Drawing.Size(14, 14)
        Me.fraPaleta.Controls.Add(Me._Image1_217)
        Me._Image1_218.BackColor = System.Drawing.Color.FromArgb(76, 0, 76)
        Me._Image1_218.Location = New System.Drawing.Point(328, 146)
        Me._Image1_218.Name = "_Image1_218"
        Me._Image1_218.Size = New System.Drawing.Size(14, 14)
        Me.fraPaleta.Controls.Add(Me._Image1_218)
        Me._Image1_219.BackColor = System.Drawing.Color.FromArgb(76, 38, 76)
        Me._Image1_219.Location = New System.Drawing.Point(328, 162)
        Me._Image1_219.Name = "_Image1_219"
        Me._Image1_219.Size = New System.Drawing.Size(14, 14)
        Me.fraPaleta.Controls.Add(Me._Image1_219)
        Me._Image1_220.BackColor = System.Drawing.Color.FromArgb(255, 0, 191)
        Me._Image1_220.Location = New System.Drawing.Point(344, 18)
        Me._Image1_220.Name = "_Image1_220"
        Me._Image1_220.Size = New System.Drawing.Size(14, 14)
        Me.fraPaleta.Controls.Add(Me._Image1_220)
        Me._Image1_221.BackColor = System.Drawing.Color.FromArgb(255, 128, 223)
        Me._Image1_221.Location = New System.Drawing.Point(344, 34)
        Me._Image1_221.Name = "_Image1_221"
        Me._Image1_221.Size = New System.Drawing.Size(14, 14)
        Me.fraPaleta.Controls.Add(Me._Image1_221)
        Me._Image1_222.BackColor = System.Drawing.Color.FromArgb(204, 0, 153)
        Me._Image1_222.Location = New System.Drawing.Point(344, 50)
        Me._Image1_222.Name = "_Image1_222"
        Me._Image1_222.Size = New System.Drawing.Size(14, 14)
        Me.fraPaleta.Controls.Add(Me._Image1_222)
        Me._Image1_223.BackColor = System.Drawing.Color.FromArgb(204, 102, 179)
        Me._Image1_223.Location = New System.Drawing.Point(344, 66)
        Me._Image1_223.Name = "_Image1_223"
        Me._Image1_223.Size = New System.Drawing.Size(14, 14)
        Me.fraPaleta.Controls.Add(Me._Image1_223)
        Me._Image1_224.BackColor = System.Drawing.Color.FromArgb(153, 0, 115)
        Me._Image1_224.Location = New System.Drawing.Point(344, 82)
        Me._Image1_224.Name = "_Image1_224"
        Me._Image1_224.Size = New System.Drawing.Size(14, 14)
        Me.fraPaleta.Controls.Add(Me._Image1_224)
        Me._Image1_225.BackColor = System.Drawing.Color.FromArgb(153, 76, 134)
        Me._Image1_225.Location = New System.Drawing.Point(344, 98)
        Me._Image1_225.Name = "_Image1_225"
        Me._Image1_225.Size = New System.Drawing.Size(14, 14)
        Me.fraPaleta.Controls.Add(Me._Image1_225)
        Me._Image1_226.BackColor = System.Drawing.Color.FromArgb(128, 0, 96)
        Me._Image1_226.Location = New System.Drawing.Point(344, 114)
        Me._Image1_226.Name = "_Image1_226"
        Me._Image1_226.Size = New System.Drawing.Size(14, 14)
        Me.fraPaleta.Controls.Add(Me._Image1_226)
        Me._Image1_227.BackColor = System.Drawing.Color.FromArgb(128, 64, 112)
        Me._Image1_227.Location = New System.Drawing.Point(344, 130)
        Me._Image1_227.Name = "_Image1_227"
        Me._Image1_227.Size = New System.Drawing.Size(14, 14)
        Me.fraPaleta.Controls.Add(Me._Image1_227)
        Me._Image1_228.BackColor = System.Drawing.Color.FromArgb(76, 0, 57)
        Me._Image1_228.Location = New System.Drawing.Point(344, 146)
        Me._Image1_228.Name = "_Image1_228"
        Me._Image1_228.Size = New System.Drawing.Size(14, 14)
        Me.fraPaleta.Controls.Add(Me._Image1_228)
        Me._Image1_229.BackColor = System.Drawing.Color.FromArgb(76, 38, 67)
        Me._Image1_229.Location = New System.Drawing.Point(344, 162)
        Me._Image1_229.Name = "_Image1_229"
        Me._Image1_229.Size = New System.Drawing.Size(14, 14)
        Me.fraPaleta.Controls.Add(Me._Image1_229)
        Me._Image1_230.BackColor = System.Drawing.Color.FromArgb(255, 0, 128)
        Me._Image1_230.Location = New System.Drawing.Point(360, 18)
        Me._Image1_230.Name = "_Image1_230"
        Me._Image1_230.Size = New System.Drawing.Size(14, 14)
        Me.fraPaleta.Controls.Add(Me._Image1_230)
        Me._Image1_231.BackColor = System.Drawing.Color.FromArgb(255, 128, 191)
        Me._Image1_231.Location = New System.Drawing.Point(360, 34)
        Me._Image1_231.Name = "_Image1_231"
        Me._Image1_231.Size = New System.Drawing.Size(14, 14)
        Me.fraPaleta.Controls.Add(Me._Image1_231)
        Me._Image1_232.BackColor = System.Drawing.Color.FromArgb(204, 0, 102)
        Me._Image1_232.Location = New System.Drawing.Point(360, 50)
        Me._Image1_232.Name = "_Image1_232"
        Me._Image1_232.Size = New System.Drawing.Size(14, 14)
        Me.fraPaleta.Controls.Add(Me._Image1_232)
        Me._Image1_233.BackColor = System.Drawing.Color.FromArgb(204, 102, 153)
        Me._Image1_233.Location = New System.Drawing.Point(360, 66)
        Me._Image1_233.Name = "_Image1_233"
        Me._Image1_233.Size = New System.Drawing.Size(14, 14)
        Me.fraPaleta.Controls.Add(Me._Image1_233)
        Me._Image1_234.BackColor = System.Drawing.Color.FromArgb(153, 0, 76)
        Me._Image1_234.Location = New System.Drawing.Point(360, 82)
        Me._Image1_234.Name = "_Image1_234"
        Me._Image1_234.Size = New System.Drawing.Size(14, 14)
        Me.fraPaleta.Controls.Add(Me._Image1_234)
        Me._Image1_235.BackColor = System.Drawing.Color.FromArgb(153, 76, 115)
        Me._Image1_235.Location = New System.Drawing.Point(360, 98)
        Me._Image1_235.Name = "_Image1_235"
        Me._Image1_235.Size = New System.Drawing.Size(14, 14)
        Me.fraPaleta.Controls.Add(Me._Image1_235)
        Me._Image1_236.BackColor = System.Drawing.Color.FromArgb(128, 0, 64)
        Me._Image1_236.Location = New System.Drawing.Point(360, 114)
        Me._Image1_236.Name = "_Image1_236"
        Me._Image1_236.Size = New System.Drawing.Size(14, 14)
        Me.fraPaleta.Controls.Add(Me._Image1_236)
        Me._Image1_237.BackColor = System.Drawing.Color.FromArgb(128, 64, 96)
        Me._Image1_237.Location = New System.Drawing.Point(360, 130)
        Me._Image1_237.Name = "_Image1_237"
        Me._Image1_237.Size = New System.Drawing.Size(14, 14)
        Me.fraPaleta.Controls.Add(Me._Image1_237)
        Me._Image1_238.BackColor = System.Drawing.Color.FromArgb(76, 0, 38)
        Me._Image1_238.Location = New System.Drawing.Point(360, 146)
        Me._Image1_238.Name = "_Image1_238"
        Me._Image1_238.Size = New System.Drawing.Size(14, 14)
        Me.fraPaleta.Controls.Add(Me._Image1_238)
        Me._Image1_239.BackColor = System.Drawing.Color.FromArgb(76, 38, 57)
        Me._Image1_239.Location = New System.Drawing.Point(360, 162)
        Me._Image1_239.Name = "_Image1_239"
        Me._Image1_239.Size = New System.Drawing.Size(14, 14)
        Me.fraPaleta.Controls.Add(Me._Image1_239)
        Me._Image1_240.BackColor = System.Drawing.Color.FromArgb(255, 0, 64)
        Me._Image1_240.Location = New System.Drawing.Point(376, 18)
        Me._Image1_240.Name = "_Image1_240"
        Me._Image1_240.Size = New System.Drawing.Size(14, 14)
        Me.fraPaleta.Controls.Add(Me._Image1_240)
        Me._Image1_241.BackColor = System.Drawing.Color.FromArgb(255, 128, 159)
        Me._Image1_241.Location = New System.Drawing.Point(376, 34)
        Me._Image1_241.Name = "_Image1_241"
        Me._Image1_241.Size = New System.Drawing.Size(14, 14)
        Me.fraPaleta.Controls.Add(Me._Image1_241)
        Me._Image1_242.BackColor = System.Drawing.Color.FromArgb(204, 0, 51)
        Me._Image1_242.Location = New System.Drawing.Point(376, 50)
        Me._Image1_242.Name = "_Image1_242"
        Me._Image1_242.Size = New System.Drawing.Size(14, 14)
        Me.fraPaleta.Controls.Add(Me._Image1_242)
        Me._Image1_243.BackColor = System.Drawing.Color.FromArgb(204, 102, 128)
        Me._Image1_243.Location = New System.Drawing.Point(376, 66)
        Me._Image1_243.Name = "_Image1_243"
        Me._Image1_243.Size = New System.Drawing.Size(14, 14)
        Me.fraPaleta.Controls.Add(Me._Image1_243)
        Me._Image1_244.BackColor = System.Drawing.Color.FromArgb(153, 0, 38)
        Me._Image1_244.Location = New System.Drawing.Point(376, 82)
        Me._Image1_244.Name = "_Image1_244"
        Me._Image1_244.Size = New System.Drawing.Size(14, 14)
        Me.fraPaleta.Controls.Add(Me._Image1_244)
        Me._Image1_245.BackColor = System.Drawing.Color.FromArgb(153, 76, 96)
        Me._Image1_245.Location = New System.Drawing.Point(376, 98)
        Me._Image1_245.Name = "_Image1_245"
        Me._Image1_245.Size = New System.Drawing.Size(14, 14)
        Me.fraPaleta.Controls.Add(Me._Image1_245)
        Me._Image1_246.BackColor = System.Drawing.Color.FromArgb(128, 0, 32)
        Me._Image1_246.Location = New System.Drawing.Point(376, 114)
        Me._Image1_246.Name = "_Image1_246"
        Me._Image1_246.Size = New System.Drawing.Size(14, 14)
        Me.fraPaleta.Controls.Add(Me._Image1_246)
        Me._Image1_247.BackColor = System.Drawing.Color.FromArgb(128, 64, 80)
        Me._Image1_247.Location = New System.Drawing.Point(376, 130)
        Me._Image1_247.Name = "_Image1_247"
        Me._Image1_247.Size = New System.Drawing.Size(14, 14)
        Me.fraPaleta.Controls.Add(Me._Image1_247)
        Me._Image1_248.BackColor = System.Drawing.Color.FromArgb(76, 0, 19)
        Me._Image1_248.Location = New System.Drawing.Point(376, 146)
        Me._Image1_248.Name = "_Image1_248"
        Me._Image1_248.Size = New System.Drawing.Size(14, 14)
        Me.fraPaleta.Controls.Add(Me._Image1_248)
        Me._Image1_249.BackColor = System.Drawing.Color.FromArgb(76, 38, 48)
        Me._Image1_249.Location = New System.Drawing.Point(376, 162)
        Me._Image1_249.Name = "_Image1_249"
        Me._Image1_249.Size = New System.Drawing.Size(14, 14)
        Me.fraPaleta.Controls.Add(Me._Image1_249)
        Me._Image1_1.BackColor = System.Drawing.Color.FromArgb(255, 0, 0)
        Me._Image1_1.Location = New System.Drawing.Point(8, 18)
        Me._Image1_1.Name = "_Image1_1"
        Me._Image1_1.Size = New System.Drawing.Size(18, 18)
        Me.fraPadroes.Controls.Add(Me._Image1_1)
        Me._Image1_2.BackColor = System.Drawing.Color.FromArgb(255, 255, 0)
        Me._Image1_2.Location = New System.Drawing.Point(30, 18)
        Me._Image1_2.Name = "_Image1_2"
        Me._Image1_2.Size = New System.Drawing.Size(18, 18)
        Me.fraPadroes.Controls.Add(Me._Image1_2)
        Me._Image1_3.BackColor = System.Drawing.Color.FromArgb(0, 255, 0)
        Me._Image1_3.Location = New System.Drawing.Point(52, 18)
        Me._Image1_3.Name = "_Image1_3"
        Me._Image1_3.Size = New System.Drawing.Size(18, 18)
        Me.fraPadroes.Controls.Add(Me._Image1_3)
        Me._Image1_4.BackColor = System.Drawing.Color.FromArgb(0, 255, 255)
        Me._Image1_4.Location = New System.Drawing.Point(74, 18)
        Me._Image1_4.Name = "_Image1_4"
        Me._Image1_4.Size = New System.Drawing.Size(18, 18)
        Me.fraPadroes.Controls.Add(Me._Image1_4)
        Me._Image1_5.BackColor = System.Drawing.Color.FromArgb(0, 0, 255)
        Me._Image1_5.Location = New System.Drawing.Point(96, 18)
        Me._Image1_5.Name = "_Image1_5"
        Me._Image1_5.Size = New System.Drawing.Size(18, 18)
        Me.fraPadroes.Controls.Add(Me._Image1_5)
        Me._Image1_6.BackColor = System.Drawing.Color.FromArgb(255, 0, 255)
        Me._Image1_6.Location = New System.Drawing.Point(118, 18)
        Me._Image1_6.Name = "_Image1_6"
        Me._Image1_6.Size = New System.Drawing.Size(18, 18)
        Me.fraPadroes.Controls.Add(Me._Image1_6)
        Me._Image1_7.BackColor = System.Drawing.Color.FromArgb(255, 255, 255)
        Me._Image1_7.Location = New System.Drawing.Point(140, 18)
        Me._Image1_7.Name = "_Image1_7"
        Me._Image1_7.Size = New System.Drawing.Size(18, 18)
        Me.fraPadroes.Controls.Add(Me._Image1_7)
        Me._Image1_8.BackColor = System.Drawing.Color.FromArgb(128, 128, 128)
        Me._Image1_8.Location = New System.Drawing.Point(162, 18)
        Me._Image1_8.Name = "_Image1_8"
        Me._Image1_8.Size = New System.Drawing.Size(18, 18)
        Me.fraPadroes.Controls.Add(Me._Image1_8)
        Me._Image1_9.BackColor = System.Drawing.Color.FromArgb(192, 192, 192)
        Me._Image1_9.Location = New System.Drawing.Point(184, 18)
        Me._Image1_9.Name = "_Image1_9"
        Me._Image1_9.Size = New System.Drawing.Size(18, 18)
        Me.fraPadroes.Controls.Add(Me._Image1_9)
        Me._Image1_250.BackColor = System.Drawing.Color.FromArgb(51, 51, 51)
        Me._Image1_250.Location = New System.Drawing.Point(8, 18)
        Me._Image1_250.Name = "_Image1_250"
        Me._Image1_250.Size = New System.Drawing.Size(18, 18)
        Me.fraCinza.Controls.Add(Me._Image1_250)
        Me._Image1_251.BackColor = System.Drawing.Color.FromArgb(91, 91, 91)
        Me._Image1_251.Location = New System.Drawing.Point(30, 18)
        Me._Image1_251.Name = "_Image1_251"
        Me._Image1_251.Size = New System.Drawing.Size(18, 18)
        Me.fraCinza.Controls.Add(Me._Image1_251)
        Me._Image1_252.BackColor = System.Drawing.Color.FromArgb(132, 132, 132)
        Me._Image1_252.Location = New System.Drawing.Point(52, 18)
        Me._Image1_252.Name = "_Image1_252"
        Me._Image1_252.Size = New System.Drawing.Size(18, 18)
        Me.fraCinza.Controls.Add(Me._Image1_252)
        Me._Image1_253.BackColor = System.Drawing.Color.FromArgb(173, 173, 173)
        Me._Image1_253.Location = New System.Drawing.Point(74, 18)
        Me._Image1_253.Name = "_Image1_253"
        Me._Image1_253.Size = New System.Drawing.Size(18, 18)
        Me.fraCinza.Controls.Add(Me._Image1_253)
        Me._Image1_254.BackColor = System.Drawing.Color.FromArgb(214, 214, 214)
        Me._Image1_254.Location = New System.Drawing.Point(96, 18)
        Me._Image1_254.Name = "_Image1_254"
        Me._Image1_254.Size = New System.Drawing.Size(18, 18)
        Me.fraCinza.Controls.Add(Me._Image1_254)
        Me._Image1_255.BackColor = System.Drawing.Color.FromArgb(255, 255, 255)
        Me._Image1_255.Location = New System.Drawing.Point(118, 18)
        Me._Image1_255.Name = "_Image1_255"
        Me._Image1_255.Size = New System.Drawing.Size(18, 18)
        Me.fraCinza.Controls.Add(Me._Image1_255)
        Me._Image1_0.BackColor = System.Drawing.SystemColors.Control
        Me._Image1_0.Location = New System.Drawing.Point(8, 20)
        Me._Image1_0.Name = "_Image1_0"
        Me._Image1_0.Size = New System.Drawing.Size(30, 30)
        Me.Frame1.Controls.Add(Me._Image1_0)
        '
        'fraPaleta
        '
        Me.fraPaleta.Location = New System.Drawing.Point(8, 4)
        Me.fraPaleta.Name = "fraPaleta"
        Me.fraPaleta.Size = New System.Drawing.Size(400, 184)
        Me.fraPaleta.TabStop = False
        Me.fraPaleta.Text = "Paleta"
        '
        'fraPadroes
        '
        Me.fraPadroes.Location = New System.Drawing.Point(8, 192)
        Me.fraPadroes.Name = "fraPadroes"
        Me.fraPadroes.Size = New System.Drawing.Size(208, 44)
        Me.fraPadroes.TabStop = False
        Me.fraPadroes.Text = "Cores padrão"
        '
        'fraCinza
        '
        Me.fraCinza.Location = New System.Drawing.Point(224, 192)
        Me.fraCinza.Name = "fraCinza"
        Me.fraCinza.Size = New System.Drawing.Size(184, 44)
        Me.fraCinza.TabStop = False
        Me.fraCinza.Text = "Tons de cinza"
        '
        'labCor
        '
        Me.labCor.AutoSize = True
        Me.labCor.Location = New System.Drawing.Point(48, 20)
        Me.labCor.Name = "labCor"
        Me.labCor.Text = "Cor :"
        '
        'txtCor
        '
        Me.txtCor.Location = New System.Drawing.Point(88, 17)
        Me.txtCor.Name = "txtCor"
        Me.txtCor.Size = New System.Drawing.Size(100, 22)
        Me.txtCor.TabIndex = 0
        '
        'cmdBYLAYER
        '
        Me.cmdBYLAYER.Location = New System.Drawing.Point(196, 16)
        Me.cmdBYLAYER.Name = "cmdBYLAYER"
        Me.cmdBYLAYER.Size = New System.Drawing.Size(80, 23)
        Me.cmdBYLAYER.TabIndex = 1
        Me.cmdBYLAYER.Text = "BYLAYER"
        Me.cmdBYLAYER.UseVisualStyleBackColor = True
        '
        'Frame1
        '
        Me.Frame1.Controls.Add(Me.labCor)
        Me.Frame1.Controls.Add(Me.txtCor)
        Me.Frame1.Controls.Add(Me.cmdBYLAYER)
        Me.Frame1.Location = New System.Drawing.Point(8, 240)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Size = New System.Drawing.Size(400, 56)
        Me.Frame1.TabStop = False
        Me.Frame1.Text = "Cor selecionada"
        '
        'cmdOk
        '
        Me.cmdOk.Location = New System.Drawing.Point(264, 304)
        Me.cmdOk.Name = "cmdOk"
        Me.cmdOk.Size = New System.Drawing.Size(64, 25)
        Me.cmdOk.TabIndex = 2
        Me.cmdOk.Text = "&Ok"
        Me.cmdOk.UseVisualStyleBackColor = True
        '
        'cmdCancelar
        '
        Me.cmdCancelar.Location = New System.Drawing.Point(336, 304)
        Me.cmdCancelar.Name = "cmdCancelar"
        Me.cmdCancelar.Size = New System.Drawing.Size(72, 25)
        Me.cmdCancelar.TabIndex = 3
        Me.cmdCancelar.Text = "&Cancelar"
        Me.cmdCancelar.UseVisualStyleBackColor = True
        '
        'frmCores
        '
        Me.AcceptButton = Me.cmdOk
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmdCancelar
        Me.ClientSize = New System.Drawing.Size(416, 337)
        Me.Controls.Add(Me.fraPaleta)
        Me.Controls.Add(Me.fraPadroes)
        Me.Controls.Add(Me.fraCinza)
        Me.Controls.Add(Me.Frame1)
        Me.Controls.Add(Me.cmdOk)
        Me.Controls.Add(Me.cmdCancelar)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmCores"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Cores"
        Me.fraPaleta.ResumeLayout(False)
        Me.fraPadroes.ResumeLayout(False)
        Me.fraCinza.ResumeLayout(False)
        Me.Frame1.ResumeLayout(False)
        Me.Frame1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
End Class
