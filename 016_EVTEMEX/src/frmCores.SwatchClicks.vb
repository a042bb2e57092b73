Partial Friend Class frmCores
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Each swatch has its own handler, and the Handles clause binds it at compile time to a
    ''' WithEvents field of the same name in the designer part of this partial class. Renaming or
    ''' deleting a swatch there stops this file compiling until the handler is changed to match.
    ''' </summary>
    Private Sub _Image1_42_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _Image1_42.Click
        ' The literal must equal the number in the control name on the line above. The sender is
        ' never read, so a copied handler left with the old literal would pass the wrong color
        ' number to VerCor, and nothing would report it.
        VerCor(42)
    End Sub
    ''' <summary>
    ''' This block covers the swatches ending in 2, from 42 to 82 in steps of ten: 42 + 10 × 4 = 82,
    ''' so five handlers.
    ''' </summary>
    Private Sub _Image1_52_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _Image1_52.Click
        VerCor(52)
    End Sub
    ''' <summary>
    ''' Across this file 227 handlers each pass a different literal. The smallest is 1 and the
    ''' largest 255, so each number leads back to exactly one control name and one handler.
    ''' </summary>
    Private Sub _Image1_62_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _Image1_62.Click
        ' 62 = 42 + 10 × 2, the third swatch in this block.
        VerCor(62)
    End Sub
    ''' <summary>
    ''' Handles binds through the WithEvents field, so assigning a different control to _Image1_72
    ''' at run time moves this handler to that control's Click event.
    ''' </summary>
    Private Sub _Image1_72_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _Image1_72.Click
        ' 72 = 42 + 10 × 3, the fourth of the five values.
        VerCor(72)
    End Sub
    ''' <summary>
    ''' Last handler of the block of five: 82 = 42 + 10 × 4.
    ''' </summary>
    Private Sub _Image1_82_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _Image1_82.Click
        ' The call runs synchronously inside the Click event on the form's thread, so the form
        ' takes no other input until VerCor returns.
        VerCor(82)
    End Sub
    ''' <summary>
    ''' This block covers 10 to 80 in steps of ten, eight handlers. The order of handlers in this
    ''' file has no effect, because each one is wired only by its own Handles clause.
    ''' </summary>
    Private Sub _Image1_10_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _Image1_10.Click
        ' 10 = 10 + 10 × 0 opens this block. Its values end in 0, while the previous block's
        ' values end in 2.
        VerCor(10)
    End Sub
    ''' <summary>
    ''' Each handler has the EventHandler shape, one Object and one EventArgs, and that shape is
    ''' what lets Handles attach it to Click.
    ''' </summary>
    Private Sub _Image1_20_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _Image1_20.Click
        ' 20 = 10 + 10 × 1.
        VerCor(20)
    End Sub
    ''' <summary>
    ''' Handlers are Private, so code outside frmCores can reach VerCor through a swatch only by
    ''' raising that swatch's Click event.
    ''' </summary>
    Private Sub _Image1_30_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _Image1_30.Click
        ' 30 = 10 + 10 × 2.
        VerCor(30)
    End Sub
    ''' <summary>
    ''' _Image1_40 and _Image1_42 differ by one character, so a slip in the Handles clause still
    ''' compiles as long as the other field exists.
    ''' </summary>
    Private Sub _Image1_40_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _Image1_40.Click
        ' 40 = 10 + 10 × 3. The literal must be 40 and not 42, even though the 42 handler sits at
        ' the top of the file.
        VerCor(40)
    End Sub
    ''' <summary>
    ''' Binding is by name only: the designer can move _Image1_50 anywhere on the form without any
    ''' change here.
    ''' </summary>
    Private Sub _Image1_50_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _Image1_50.Click
        ' 50 = 10 + 10 × 4.
        VerCor(50)
    End Sub
    Private Sub _Image1_60_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _Image1_60.Click
        ' 60 = 10 + 10 × 5.
        VerCor(60)
    End Sub
    Private Sub _Image1_70_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _Image1_70.Click
        ' 70 = 10 + 10 × 6.
        VerCor(70)
    End Sub
    ''' <summary>
    ''' Last of the eight: 80 = 10 + 10 × 7, which matches the count of eight given above.
    ''' </summary>
    Private Sub _Image1_80_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _Image1_80.Click
        ' 80 is the largest value ending in 0 below 100. Values of 100 and above that end in 0 are
        ' in the 100 to 160 and 170 to 240 blocks.
        VerCor(80)
    End Sub
    ''' <summary>
    ''' This block covers 98 to 168 in steps of ten: 98 + 10 × 7 = 168, eight handlers.
    ''' </summary>
    Private Sub _Image1_98_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _Image1_98.Click
        ' 98 + 10 × 0 opens this row. Each next handler adds ten, so the following one passes 108.
        VerCor(98)
    End Sub
    ''' <summary>
    ''' The 108 handler is bound only by its Handles clause, so its place in this block has no
    ''' effect on which swatch calls it.
    ''' </summary>
    Private Sub _Image1_108_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _Image1_108.Click
        ' 108 = 98 + 10 × 1.
        VerCor(108)
    End Sub
    Private Sub _Image1_118_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _Image1_118.Click
        ' 118 = 98 + 10 × 2.
        VerCor(118)
    End Sub
    Private Sub _Image1_128_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _Image1_128.Click
        ' 128 = 98 + 10 × 3.
        VerCor(128)
    End Sub
    Private Sub _Image1_138_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _Image1_138.Click
        ' 138 = 98 + 10 × 4.
        VerCor(138)
    End Sub
    Private Sub _Image1_148_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _Image1_148.Click
        ' 148 = 98 + 10 × 5.
        VerCor(148)
    End Sub
    Private Sub _Image1_158_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _Image1_158.Click
        ' 158 = 98 + 10 × 6.
        VerCor(158)
    End Sub
    ''' <summary>
    ''' Last of this row, matching the 168 upper bound in the summary above.
    ''' </summary>
    Private Sub _Image1_168_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _Image1_168.Click
        ' 168 = 98 + 10 × 7.
        VerCor(168)
    End Sub
    ''' <summary>
    ''' This block covers 96 to 166 in steps of ten, eight handlers.
    ''' </summary>
    Private Sub _Image1_96_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _Image1_96.Click
        ' 96 + 10 × 0. This row runs two below the 98 row at each step: 96 against 98, 106 against
        ' 108, and so on.
        VerCor(96)
    End Sub
    ''' <summary>
    ''' A handler copied from the 98 row needs both its Handles target and its literal changed, or
    ''' the click would report a number from the other row.
    ''' </summary>
    Private Sub _Image1_106_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _Image1_106.Click
        ' 106 = 96 + 10 × 1.
        VerCor(106)
    End Sub
    Private Sub _Image1_116_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _Image1_116.Click
        ' 116 = 96 + 10 × 2.
        VerCor(116)
    End Sub
    Private Sub _Image1_126_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _Image1_126.Click
        ' 126 = 96 + 10 × 3.
        VerCor(126)
    End Sub
    Private Sub _Image1_136_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _Image1_136.Click
        ' 136 = 96 + 10 × 4.
        VerCor(136)
    End Sub
    Private Sub _Image1_146_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _Image1_146.Click
        ' 146 = 96 + 10 × 5.
        VerCor(146)
    End Sub
    Private Sub _Image1_156_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _Image1_156.Click
        ' 156 = 96 + 10 × 6.
        VerCor(156)
    End Sub
    Private Sub _Image1_166_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _Image1_166.Click
        ' 166 = 96 + 10 × 7, the eighth and last value in this row.
        VerCor(166)
    End Sub
    ''' <summary>
    ''' This block covers 94 to 164 in steps of ten, eight handlers.
    ''' </summary>
    Private Sub _Image1_94_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _Image1_94.Click
        ' 94 + 10 × 0. Rows starting at 98, 96, 94 and 92 step down by two, and each holds eight
        ' values.
        VerCor(94)
    End Sub
    Private Sub _Image1_104_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _Image1_104.Click
        ' 104 = 94 + 10 × 1.
        VerCor(104)
    End Sub
    Private Sub _Image1_114_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _Image1_114.Click
        ' 114 = 94 + 10 × 2.
        VerCor(114)
    End Sub
    Private Sub _Image1_124_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _Image1_124.Click
        ' 124 = 94 + 10 × 3.
        VerCor(124)
    End Sub
    Private Sub _Image1_134_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _Image1_134.Click
        ' 134 = 94 + 10 × 4.
        VerCor(134)
    End Sub
    Private Sub _Image1_144_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _Image1_144.Click
        ' 144 = 94 + 10 × 5.
        VerCor(144)
    End Sub
    Private Sub _Image1_154_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _Image1_154.Click
        ' 154 = 94 + 10 × 6.
        VerCor(154)
    End Sub
    Private Sub _Image1_164_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _Image1_164.Click
        ' 164 = 94 + 10 × 7 ends this row.
        VerCor(164)
    End Sub
    ''' <summary>
    ''' This block covers 92 to 162 in steps of ten, eight handlers.
    ''' </summary>
    Private Sub _Image1_92_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _Image1_92.Click
        ' 92 + 10 × 0. Although 92 ends in 2, it belongs to this block and not to the 42 to 82
        ' block, because that block stops at 82.
        VerCor(92)
    End Sub
    Private Sub _Image1_102_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _Image1_102.Click
        ' 102 = 92 + 10 × 1.
        VerCor(102)
    End Sub
    Private Sub _Image1_112_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _Image1_112.Click
        ' 112 = 92 + 10 × 2.
        VerCor(112)
    End Sub
    Private Sub _Image1_122_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _Image1_122.Click
        ' 122 = 92 + 10 × 3.
        VerCor(122)
    End Sub
    Private Sub _Image1_132_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _Image1_132.Click
        ' 132 = 92 + 10 × 4.
        VerCor(132)
    End Sub
    Private Sub _Image1_142_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _Image1_142.Click
        ' 142 = 92 + 10 × 5.
        VerCor(142)
    End Sub
    Private Sub _Image1_152_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _Image1_152.Click
        ' 152 = 92 + 10 × 6.
        VerCor(152)
    End Sub
    Private Sub _Image1_162_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _Image1_162.Click
        ' 162 = 92 + 10 × 7 ends this row.
        VerCor(162)
    End Sub
    ''' <summary>
    ''' This block covers 100 to 160 in steps of ten: 100 + 10 × 6 = 160, seven handlers.
    ''' </summary>
    Private Sub _Image1_100_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _Image1_100.Click
        ' 100 + 10 × 0. This block has seven handlers, one fewer than its neighbours, because it
        ' starts at 100 and stops at 160.
        VerCor(100)
    End Sub
    ''' <summary>
    ''' The 110 handler fills the tens place between the 100 and 120 handlers; a swatch added here
    ''' would need both a WithEvents field and its own handler.
    ''' </summary>
    Private Sub _Image1_110_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _Image1_110.Click
        ' 110 = 100 + 10 × 1.
        VerCor(110)
    End Sub
    Private Sub _Image1_120_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _Image1_120.Click
        ' 120 = 100 + 10 × 2.
        VerCor(120)
    End Sub
    Private Sub _Image1_130_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _Image1_130.Click
        ' 130 = 100 + 10 × 3.
        VerCor(130)
    End Sub
    Private Sub _Image1_140_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _Image1_140.Click
        ' 140 = 100 + 10 × 4.
        VerCor(140)
    End Sub
    Private Sub _Image1_150_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _Image1_150.Click
        ' 150 = 100 + 10 × 5.
        VerCor(150)
    End Sub
    ''' <summary>
    ''' Seventh and last handler of this block; 170 is passed by the 170 to 240 block further down.
    ''' </summary>
    Private Sub _Image1_160_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _Image1_160.Click
        ' 160 = 100 + 10 × 6.
        VerCor(160)
    End Sub
    ''' <summary>
    ''' This block covers 178 to 248 in steps of ten: 178 + 10 × 7 = 248, eight handlers.
    ''' </summary>
    Private Sub _Image1_178_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _Image1_178.Click
        ' 178 + 10 × 0. The rows from 170 to 179 each run eight steps of ten, ending between 240
        ' and 249.
        VerCor(178)
    End Sub
    Private Sub _Image1_188_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _Image1_188.Click
        ' 188 = 178 + 10 × 1.
        VerCor(188)
    End Sub
    Private Sub _Image1_198_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _Image1_198.Click
        ' 198 = 178 + 10 × 2.
        VerCor(198)
    End Sub
    Private Sub _Image1_208_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _Image1_208.Click
        ' 208 = 178 + 10 × 3.
        VerCor(208)
    End Sub
    Private Sub _Image1_218_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _Image1_218.Click
        ' 218 = 178 + 10 × 4.
        VerCor(218)
    End Sub
    Private Sub _Image1_228_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _Image1_228.Click
        ' 228 = 178 + 10 × 5.
        VerCor(228)
    End Sub
    Private Sub _Image1_238_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _Image1_238.Click
        ' 238 = 178 + 10 × 6.
        VerCor(238)
    End Sub
    Private Sub _Image1_248_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _Image1_248.Click
        ' 248 = 178 + 10 × 7, the last value of this row.
        VerCor(248)
    End Sub
    ''' <summary>
    ''' This block covers 176 to 246 in steps of ten, eight handlers.
    ''' </summary>
    Private Sub _Image1_176_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _Image1_176.Click
        ' 176 + 10 × 0. This is the row two below 178, in the same descending-by-two pattern as
        ' the 96 to 92 rows.
        VerCor(176)
    End Sub
    Private Sub _Image1_186_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _Image1_186.Click
        ' 186 = 176 + 10 × 1.
        VerCor(186)
    End Sub
    Private Sub _Image1_196_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _Image1_196.Click
        ' 196 = 176 + 10 × 2.
        VerCor(196)
    End Sub
    Private Sub _Image1_206_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _Image1_206.Click
        ' 206 = 176 + 10 × 3.
        VerCor(206)
    End Sub
    Private Sub _Image1_216_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _Image1_216.Click
        ' 216 = 176 + 10 × 4.
        VerCor(216)
    End Sub
    Private Sub _Image1_226_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _Image1_226.Click
        ' 226 = 176 + 10 × 5.
        VerCor(226)
    End Sub
    Private Sub _Image1_236_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _Image1_236.Click
        ' 236 = 176 + 10 × 6.
        VerCor(236)
    End Sub
    Private Sub _Image1_246_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _Image1_246.Click
        ' 246 = 176 + 10 × 7 ends this row.
        VerCor(246)
    End Sub
    ''' <summary>
    ''' This block covers 174 to 244 in steps of ten, eight handlers.
    ''' </summary>
    Private Sub _Image1_174_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _Image1_174.Click
        ' 174 + 10 × 0.
        VerCor(174)
    End Sub
    Private Sub _Image1_184_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _Image1_184.Click
        ' 184 = 174 + 10 × 1.
        VerCor(184)
    End Sub
    Private Sub _Image1_194_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _Image1_194.Click
        ' 194 = 174 + 10 × 2.
        VerCor(194)
    End Sub
    Private Sub _Image1_204_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _Image1_204.Click
        ' 204 = 174 + 10 × 3.
        VerCor(204)
    End Sub
    Private Sub _Image1_214_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _Image1_214.Click
        ' 214 = 174 + 10 × 4.
        VerCor(214)
    End Sub
    Private Sub _Image1_224_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _Image1_224.Click
        ' 224 = 174 + 10 × 5.
        VerCor(224)
    End Sub
    Private Sub _Image1_234_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _Image1_234.Click
        ' 234 = 174 + 10 × 6.
        VerCor(234)
    End Sub
    Private Sub _Image1_244_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _Image1_244.Click
        ' 244 = 174 + 10 × 7 ends this row.
        VerCor(244)
    End Sub
    ''' <summary>
    ''' This block covers 172 to 242 in steps of ten, eight handlers.
    ''' </summary>
    Private Sub _Image1_172_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _Image1_172.Click
        ' 172 + 10 × 0.
        VerCor(172)
    End Sub
    Private Sub _Image1_182_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _Image1_182.Click
        ' 182 = 172 + 10 × 1.
        VerCor(182)
    End Sub
    Private Sub _Image1_192_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _Image1_192.Click
        ' 192 = 172 + 10 × 2.
        VerCor(192)
    End Sub
    Private Sub _Image1_202_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _Image1_202.Click
        ' 202 = 172 + 10 × 3.
        VerCor(202)
    End Sub
    Private Sub _Image1_212_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _Image1_212.Click
        ' 212 = 172 + 10 × 4.
        VerCor(212)
    End Sub
    Private Sub _Image1_222_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _Image1_222.Click
        ' 222 = 172 + 10 × 5.
        VerCor(222)
    End Sub
    Private Sub _Image1_232_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _Image1_232.Click
        ' 232 = 172 + 10 × 6.
        VerCor(232)
    End Sub
    Private Sub _Image1_242_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _Image1_242.Click
        ' 242 = 172 + 10 × 7 ends this row.
        VerCor(242)
    End Sub
    ''' <summary>
    ''' This block covers 170 to 240 in steps of ten, eight handlers.
    ''' </summary>
    Private Sub _Image1_170_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _Image1_170.Click
        ' 170 + 10 × 0. It follows on from the 100 to 160 block, so every multiple of ten from 100
        ' to 240 has one handler.
        VerCor(170)
    End Sub
    Private Sub _Image1_180_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _Image1_180.Click
        ' 180 = 170 + 10 × 1.
        VerCor(180)
    End Sub
    Private Sub _Image1_190_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _Image1_190.Click
        ' 190 = 170 + 10 × 2.
        VerCor(190)
    End Sub
    Private Sub _Image1_200_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _Image1_200.Click
        ' 200 = 170 + 10 × 3.
        VerCor(200)
    End Sub
    Private Sub _Image1_210_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _Image1_210.Click
        ' 210 = 170 + 10 × 4.
        VerCor(210)
    End Sub
    Private Sub _Image1_220_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _Image1_220.Click
        ' 220 = 170 + 10 × 5.
        VerCor(220)
    End Sub
    Private Sub _Image1_230_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _Image1_230.Click
        ' 230 = 170 + 10 × 6.
        VerCor(230)
    End Sub
    ''' <summary>
    ''' Last of this block; the next multiple of ten, 250, opens the 250 to 255 block.
    ''' </summary>
    Private Sub _Image1_240_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _Image1_240.Click
        ' 240 = 170 + 10 × 7.
        VerCor(240)
    End Sub
    ''' <summary>
    ''' This block covers 11 to 81 in steps of ten: 11 + 10 × 7 = 81, eight handlers.
    ''' </summary>
    Private Sub _Image1_11_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _Image1_11.Click
        ' 11 + 10 × 0. The blocks starting at 11, 13, 15, 17 and 19 cover the odd values from 11
        ' to 89, eight per block.
        VerCor(11)
    End Sub
    Private Sub _Image1_21_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _Image1_21.Click
        ' 21 = 11 + 10 × 1.
        VerCor(21)
    End Sub
    Private Sub _Image1_31_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _Image1_31.Click
        ' 31 = 11 + 10 × 2.
        VerCor(31)
    End Sub
    Private Sub _Image1_41_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _Image1_41.Click
        ' 41 = 11 + 10 × 3. It sits next to 42 and 43, which are handled in other blocks, so the
        ' literal here cannot be taken from the handlers around it.
        VerCor(41)
    End Sub
    Private Sub _Image1_51_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _Image1_51.Click
        ' 51 = 11 + 10 × 4.
        VerCor(51)
    End Sub
    Private Sub _Image1_61_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _Image1_61.Click
        ' 61 = 11 + 10 × 5.
        VerCor(61)
    End Sub
    Private Sub _Image1_71_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _Image1_71.Click
        ' 71 = 11 + 10 × 6.
        VerCor(71)
    End Sub
    Private Sub _Image1_81_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _Image1_81.Click
        ' 81 = 11 + 10 × 7 ends this row.
        VerCor(81)
    End Sub
    ''' <summary>
    ''' This block covers 13 to 83 in steps of ten, eight handlers.
    ''' </summary>
    Private Sub _Image1_13_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _Image1_13.Click
        ' 13 + 10 × 0.
        VerCor(13)
    End Sub
    Private Sub _Image1_23_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _Image1_23.Click
        ' 23 = 13 + 10 × 1.
        VerCor(23)
    End Sub
    Private Sub _Image1_33_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _Image1_33.Click
        ' 33 = 13 + 10 × 2.
        VerCor(33)
    End Sub
    Private Sub _Image1_43_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _Image1_43.Click
        ' 43 = 13 + 10 × 3.
        VerCor(43)
    End Sub
    Private Sub _Image1_53_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _Image1_53.Click
        ' 53 = 13 + 10 × 4.
        VerCor(53)
    End Sub
    Private Sub _Image1_63_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _Image1_63.Click
        ' 63 = 13 + 10 × 5.
        VerCor(63)
    End Sub
    Private Sub _Image1_73_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _Image1_73.Click
        ' 73 = 13 + 10 × 6.
        VerCor(73)
    End Sub
    Private Sub _Image1_83_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _Image1_83.Click
        ' 83 = 13 + 10 × 7 ends this row.
        VerCor(83)
    End Sub
    ''' <summary>
    ''' This block covers 15 to 85 in steps of ten, eight handlers.
    ''' </summary>
    Private Sub _Image1_15_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _Image1_15.Click
        ' 15 + 10 × 0.
        VerCor(15)
    End Sub
    Private Sub _Image1_25_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _Image1_25.Click
        ' 25 = 15 + 10 × 1.
        VerCor(25)
    End Sub
    Private Sub _Image1_35_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _Image1_35.Click
        ' 35 = 15 + 10 × 2.
        VerCor(35)
    End Sub
    Private Sub _Image1_45_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _Image1_45.Click
        ' 45 = 15 + 10 × 3.
        VerCor(45)
    End Sub
    Private Sub _Image1_55_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _Image1_55.Click
        ' 55 = 15 + 10 × 4.
        VerCor(55)
    End Sub
    Private Sub _Image1_65_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _Image1_65.Click
        ' 65 = 15 + 10 × 5.
        VerCor(65)
    End Sub
    Private Sub _Image1_75_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _Image1_75.Click
        ' 75 = 15 + 10 × 6.
        VerCor(75)
    End Sub
    Private Sub _Image1_85_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _Image1_85.Click
        ' 85 = 15 + 10 × 7 ends this row.
        VerCor(85)
    End Sub
    ''' <summary>
    ''' This block covers 17 to 87 in steps of ten, eight handlers.
    ''' </summary>
    Private Sub _Image1_17_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _Image1_17.Click
        ' 17 + 10 × 0.
        VerCor(17)
    End Sub
    Private Sub _Image1_27_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _Image1_27.Click
        ' 27 = 17 + 10 × 1.
        VerCor(27)
    End Sub
    Private Sub _Image1_37_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _Image1_37.Click
        ' 37 = 17 + 10 × 2.
        VerCor(37)
    End Sub
    Private Sub _Image1_47_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _Image1_47.Click
        ' 47 = 17 + 10 × 3.
        VerCor(47)
    End Sub
    Private Sub _Image1_57_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _Image1_57.Click
        ' 57 = 17 + 10 × 4.
        VerCor(57)
    End Sub
    Private Sub _Image1_67_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _Image1_67.Click
        ' 67 = 17 + 10 × 5.
        VerCor(67)
    End Sub
    Private Sub _Image1_77_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _Image1_77.Click
        ' 77 = 17 + 10 × 6.
        VerCor(77)
    End Sub
    Private Sub _Image1_87_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _Image1_87.Click
        ' 87 = 17 + 10 × 7 ends this row.
        VerCor(87)
    End Sub
    ''' <summary>
    ''' This block covers 19 to 89 in steps of ten, eight handlers.
    ''' </summary>
    Private Sub _Image1_19_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _Image1_19.Click
        ' 19 + 10 × 0. This is the last of the odd rows below 90.
        VerCor(19)
    End Sub
    Private Sub _Image1_29_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _Image1_29.Click
        ' 29 = 19 + 10 × 1.
        VerCor(29)
    End Sub
    Private Sub _Image1_39_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _Image1_39.Click
        ' 39 = 19 + 10 × 2.
        VerCor(39)
    End Sub
    Private Sub _Image1_49_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _Image1_49.Click
        ' 49 = 19 + 10 × 3.
        VerCor(49)
    End Sub
    Private Sub _Image1_59_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _Image1_59.Click
        ' 59 = 19 + 10 × 4.
        VerCor(59)
    End Sub
    Private Sub _Image1_69_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _Image1_69.Click
        ' 69 = 19 + 10 × 5.
        VerCor(69)
    End Sub
    Private Sub _Image1_79_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _Image1_79.Click
        ' 79 = 19 + 10 × 6.
        VerCor(79)
    End Sub
    ''' <summary>
    ''' Last odd-row handler below 90; the rows from 91 upward are further down the file.
    ''' </summary>
    Private Sub _Image1_89_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _Image1_89.Click
        ' 89 = 19 + 10 × 7.
        VerCor(89)
    End Sub
    ''' <summary>
    ''' This block covers the single-digit swatches, 1 to 9, in steps of one, nine handlers.
    ''' </summary>
    Private Sub _Image1_1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _Image1_1.Click
        ' 1 is the smallest literal in this file. This block steps by one, unlike the blocks of
        ' ten around it.
        VerCor(1)
    End Sub
    ''' <summary>
    ''' For the single-digit names, the number after the second underscore is one character, so
    ''' _Image1_2 and _Image1_20 differ only by the trailing zero.
    ''' </summary>
    Private Sub _Image1_2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _Image1_2.Click
        ' 2 = 1 + 1.
        VerCor(2)
    End Sub
    Private Sub _Image1_3_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _Image1_3.Click
        ' 3 = 1 + 2.
        VerCor(3)
    End Sub
    Private Sub _Image1_4_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _Image1_4.Click
        ' 4 = 1 + 3.
        VerCor(4)
    End Sub
    Private Sub _Image1_5_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _Image1_5.Click
        ' 5 = 1 + 4.
        VerCor(5)
    End Sub
    Private Sub _Image1_6_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _Image1_6.Click
        ' 6 = 1 + 5.
        VerCor(6)
    End Sub
    Private Sub _Image1_7_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _Image1_7.Click
        ' 7 = 1 + 6.
        VerCor(7)
    End Sub
    Private Sub _Image1_8_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _Image1_8.Click
        ' 8 = 1 + 7.
        VerCor(8)
    End Sub
    ''' <summary>
    ''' Ninth and last single-digit handler; 10 belongs to the block of tens near the top of the
    ''' file.
    ''' </summary>
    Private Sub _Image1_9_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _Image1_9.Click
        ' 9 = 1 + 8.
        VerCor(9)
    End Sub
    ''' <summary>
    ''' This block covers 250 to 255, six handlers, listed here as 250, 251, 252, 255, 254, 253. The
    ''' listing order does not matter, but each literal must still match its own control name.
    ''' </summary>
    Private Sub _Image1_250_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _Image1_250.Click
        ' 250 = 240 + 10 carries on the multiples of ten. From here the block steps by one up to
        ' 255.
        VerCor(250)
    End Sub
    ''' <summary>
    ''' 251 = 250 + 1.
    ''' </summary>
    Private Sub _Image1_251_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _Image1_251.Click
        VerCor(251)
    End Sub
    ''' <summary>
    ''' 252 = 250 + 2.
    ''' </summary>
    Private Sub _Image1_252_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _Image1_252.Click
        VerCor(252)
    End Sub
    ''' <summary>
    ''' This handler is listed before 254 and 253, but it still passes 255, which matches
    ''' _Image1_255.
    ''' </summary>
    Private Sub _Image1_255_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _Image1_255.Click
        ' 255 = 250 + 5 is the largest literal any handler here passes to VerCor.
        VerCor(255)
    End Sub
    ''' <summary>
    ''' 254 = 250 + 4.
    ''' </summary>
    Private Sub _Image1_254_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _Image1_254.Click
        VerCor(254)
    End Sub
    ''' <summary>
    ''' 253 = 250 + 3 is last in listing order but not the largest value.
    ''' </summary>
    Private Sub _Image1_253_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _Image1_253.Click
        VerCor(253)
    End Sub
    ''' <summary>
    ''' This block covers 91 to 161 in steps of ten: 91 + 10 × 7 = 161, eight handlers.
    ''' </summary>
    Private Sub _Image1_91_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _Image1_91.Click
        ' 91 + 10 × 0. The blocks starting at 91, 93, 95, 97 and 99 supply the odd values from 91
        ' to 169.
        VerCor(91)
    End Sub
    Private Sub _Image1_101_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _Image1_101.Click
        ' 101 = 91 + 10 × 1.
        VerCor(101)
    End Sub
    Private Sub _Image1_111_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _Image1_111.Click
        ' 111 = 91 + 10 × 2.
        VerCor(111)
    End Sub
    Private Sub _Image1_121_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _Image1_121.Click
        ' 121 = 91 + 10 × 3.
        VerCor(121)
    End Sub
    Private Sub _Image1_131_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _Image1_131.Click
        ' 131 = 91 + 10 × 4.
        VerCor(131)
    End Sub
    Private Sub _Image1_141_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _Image1_141.Click
        ' 141 = 91 + 10 × 5.
        VerCor(141)
    End Sub
    Private Sub _Image1_151_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _Image1_151.Click
        ' 151 = 91 + 10 × 6.
        VerCor(151)
    End Sub
    Private Sub _Image1_161_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _Image1_161.Click
        ' 161 = 91 + 10 × 7 ends this row.
        VerCor(161)
    End Sub
    ''' <summary>
    ''' This block covers 93 to 163 in steps of ten, eight handlers.
    ''' </summary>
    Private Sub _Image1_93_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _Image1_93.Click
        ' 93 + 10 × 0.
        VerCor(93)
    End Sub
    Private Sub _Image1_103_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _Image1_103.Click
        ' 103 = 93 + 10 × 1.
        VerCor(103)
    End Sub
    Private Sub _Image1_113_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _Image1_113.Click
        ' 113 = 93 + 10 × 2.
        VerCor(113)
    End Sub
    Private Sub _Image1_123_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _Image1_123.Click
        ' 123 = 93 + 10 × 3.
        VerCor(123)
    End Sub
    Private Sub _Image1_133_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _Image1_133.Click
        ' 133 = 93 + 10 × 4.
        VerCor(133)
    End Sub
    Private Sub _Image1_143_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _Image1_143.Click
        ' 143 = 93 + 10 × 5.
        VerCor(143)
    End Sub
    Private Sub _Image1_153_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _Image1_153.Click
        ' 153 = 93 + 10 × 6.
        VerCor(153)
    End Sub
    Private Sub _Image1_163_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _Image1_163.Click
        ' 163 = 93 + 10 × 7 ends this row.
        VerCor(163)
    End Sub
    ''' <summary>
    ''' This block covers 95 to 165 in steps of ten, eight handlers.
    ''' </summary>
    Private Sub _Image1_95_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _Image1_95.Click
        ' 95 + 10 × 0.
        VerCor(95)
    End Sub
    Private Sub _Image1_105_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _Image1_105.Click
        ' 105 = 95 + 10 × 1.
        VerCor(105)
    End Sub
    Private Sub _Image1_115_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _Image1_115.Click
        ' 115 = 95 + 10 × 2.
        VerCor(115)
    End Sub
    Private Sub _Image1_125_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _Image1_125.Click
        ' 125 = 95 + 10 × 3.
        VerCor(125)
    End Sub
    Private Sub _Image1_135_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _Image1_135.Click
        ' 135 = 95 + 10 × 4.
        VerCor(135)
    End Sub
    Private Sub _Image1_145_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _Image1_145.Click
        ' 145 = 95 + 10 × 5.
        VerCor(145)
    End Sub
    Private Sub _Image1_155_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _Image1_155.Click
        ' 155 = 95 + 10 × 6.
        VerCor(155)
    End Sub
    Private Sub _Image1_165_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _Image1_165.Click
        ' 165 = 95 + 10 × 7 ends this row.
        VerCor(165)
    End Sub
    ''' <summary>
    ''' This block covers 97 to 167 in steps of ten, eight handlers.
    ''' </summary>
    Private Sub _Image1_97_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _Image1_97.Click
        ' 97 + 10 × 0.
        VerCor(97)
    End Sub
    Private Sub _Image1_107_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _Image1_107.Click
        ' 107 = 97 + 10 × 1.
        VerCor(107)
    End Sub
    Private Sub _Image1_117_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _Image1_117.Click
        ' 117 = 97 + 10 × 2.
        VerCor(117)
    End Sub
    Private Sub _Image1_127_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _Image1_127.Click
        ' 127 = 97 + 10 × 3.
        VerCor(127)
    End Sub
    Private Sub _Image1_137_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _Image1_137.Click
        ' 137 = 97 + 10 × 4.
        VerCor(137)
    End Sub
    Private Sub _Image1_147_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _Image1_147.Click
        ' 147 = 97 + 10 × 5.
        VerCor(147)
    End Sub
    Private Sub _Image1_157_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _Image1_157.Click
        ' 157 = 97 + 10 × 6.
        VerCor(157)
    End Sub
    Private Sub _Image1_167_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _Image1_167.Click
        ' 167 = 97 + 10 × 7 ends this row.
        VerCor(167)
    End Sub
    ''' <summary>
    ''' This block covers 99 to 169 in steps of ten, eight handlers.
    ''' </summary>
    Private Sub _Image1_99_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _Image1_99.Click
        ' 99 + 10 × 0. With the even rows 92 to 98, the tens block from 100 and this odd group,
        ' every number from 91 through 169 has one handler.
        VerCor(99)
    End Sub
    Private Sub _Image1_109_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _Image1_109.Click
        ' 109 = 99 + 10 × 1.
        VerCor(109)
    End Sub
    Private Sub _Image1_119_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _Image1_119.Click
        ' 119 = 99 + 10 × 2.
        VerCor(119)
    End Sub
    Private Sub _Image1_129_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _Image1_129.Click
        ' 129 = 99 + 10 × 3.
        VerCor(129)
    End Sub
    Private Sub _Image1_139_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _Image1_139.Click
        ' 139 = 99 + 10 × 4.
        VerCor(139)
    End Sub
    Private Sub _Image1_149_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _Image1_149.Click
        ' 149 = 99 + 10 × 5.
        VerCor(149)
    End Sub
    Private Sub _Image1_159_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _Image1_159.Click
        ' 159 = 99 + 10 × 6.
        VerCor(159)
    End Sub
    Private Sub _Image1_169_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _Image1_169.Click
        ' 169 = 99 + 10 × 7 ends this row, one below the 170 that opens the next range of rows.
        VerCor(169)
    End Sub
    ''' <summary>
    ''' This block covers 171 to 241 in steps of ten: 171 + 10 × 7 = 241, eight handlers.
    ''' </summary>
    Private Sub _Image1_171_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _Image1_171.Click
        ' 171 + 10 × 0. The odd rows from 171 to 179 mirror the 91 to 99 rows, shifted up by 80.
        VerCor(171)
    End Sub
    Private Sub _Image1_181_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _Image1_181.Click
        ' 181 = 171 + 10 × 1.
        VerCor(181)
    End Sub
    Private Sub _Image1_191_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _Image1_191.Click
        ' 191 = 171 + 10 × 2.
        VerCor(191)
    End Sub
    Private Sub _Image1_201_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _Image1_201.Click
        ' 201 = 171 + 10 × 3.
        VerCor(201)
    End Sub
    Private Sub _Image1_211_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _Image1_211.Click
        ' 211 = 171 + 10 × 4.
        VerCor(211)
    End Sub
    Private Sub _Image1_221_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _Image1_221.Click
        ' 221 = 171 + 10 × 5.
        VerCor(221)
    End Sub
    Private Sub _Image1_231_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _Image1_231.Click
        ' 231 = 171 + 10 × 6.
        VerCor(231)
    End Sub
    Private Sub _Image1_241_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _Image1_241.Click
        ' 241 = 171 + 10 × 7 ends this row.
        VerCor(241)
    End Sub
    ''' <summary>
    ''' This block covers 173 to 243 in steps of ten, eight handlers.
    ''' </summary>
    Private Sub _Image1_173_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _Image1_173.Click
        ' 173 + 10 × 0.
        VerCor(173)
    End Sub
    Private Sub _Image1_183_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _Image1_183.Click
        ' 183 = 173 + 10 × 1.
        VerCor(183)
    End Sub
    Private Sub _Image1_193_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _Image1_193.Click
        ' 193 = 173 + 10 × 2.
        VerCor(193)
    End Sub
    Private Sub _Image1_203_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _Image1_203.Click
        ' 203 = 173 + 10 × 3.
        VerCor(203)
    End Sub
    Private Sub _Image1_213_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _Image1_213.Click
        ' 213 = 173 + 10 × 4.
        VerCor(213)
    End Sub
    Private Sub _Image1_223_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _Image1_223.Click
        ' 223 = 173 + 10 × 5.
        VerCor(223)
    End Sub
    Private Sub _Image1_233_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _Image1_233.Click
        ' 233 = 173 + 10 × 6.
        VerCor(233)
    End Sub
    Private Sub _Image1_243_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _Image1_243.Click
        ' 243 = 173 + 10 × 7 ends this row.
        VerCor(243)
    End Sub
    ''' <summary>
    ''' This block covers 175 to 245 in steps of ten, eight handlers.
    ''' </summary>
    Private Sub _Image1_175_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _Image1_175.Click
        ' 175 + 10 × 0.
        VerCor(175)
    End Sub
    Private Sub _Image1_185_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _Image1_185.Click
        ' 185 = 175 + 10 × 1.
        VerCor(185)
    End Sub
    Private Sub _Image1_195_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _Image1_195.Click
        ' 195 = 175 + 10 × 2.
        VerCor(195)
    End Sub
    Private Sub _Image1_205_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _Image1_205.Click
        ' 205 = 175 + 10 × 3.
        VerCor(205)
    End Sub
    Private Sub _Image1_215_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _Image1_215.Click
        ' 215 = 175 + 10 × 4.
        VerCor(215)
    End Sub
    Private Sub _Image1_225_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _Image1_225.Click
        ' 225 = 175 + 10 × 5.
        VerCor(225)
    End Sub
    Private Sub _Image1_235_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _Image1_235.Click
        ' 235 = 175 + 10 × 6.
        VerCor(235)
    End Sub
    Private Sub _Image1_245_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _Image1_245.Click
        ' 245 = 175 + 10 × 7 ends this row.
        VerCor(245)
    End Sub
    ''' <summary>
    ''' This block covers 177 to 247 in steps of ten, eight handlers.
    ''' </summary>
    Private Sub _Image1_177_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _Image1_177.Click
        ' 177 + 10 × 0.
        VerCor(177)
    End Sub
    Private Sub _Image1_187_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _Image1_187.Click
        ' 187 = 177 + 10 × 1.
        VerCor(187)
    End Sub
    Private Sub _Image1_197_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _Image1_197.Click
        ' 197 = 177 + 10 × 2.
        VerCor(197)
    End Sub
    Private Sub _Image1_207_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _Image1_207.Click
        ' 207 = 177 + 10 × 3.
        VerCor(207)
    End Sub
    Private Sub _Image1_217_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _Image1_217.Click
        ' 217 = 177 + 10 × 4.
        VerCor(217)
    End Sub
    Private Sub _Image1_227_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _Image1_227.Click
        ' 227 = 177 + 10 × 5.
        VerCor(227)
    End Sub
    Private Sub _Image1_237_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _Image1_237.Click
        ' 237 = 177 + 10 × 6.
        VerCor(237)
    End Sub
    Private Sub _Image1_247_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _Image1_247.Click
        ' 247 = 177 + 10 × 7 ends this row.
        VerCor(247)
    End Sub
    ''' <summary>
    ''' This block covers 179 to 249 in steps of ten, eight handlers.
    ''' </summary>
    Private Sub _Image1_179_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _Image1_179.Click
        ' 179 + 10 × 0, the last of the rows that start between 170 and 179.
        VerCor(179)
    End Sub
    Private Sub _Image1_189_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _Image1_189.Click
        ' 189 = 179 + 10 × 1.
        VerCor(189)
    End Sub
    Private Sub _Image1_199_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _Image1_199.Click
        ' 199 = 179 + 10 × 2.
        VerCor(199)
    End Sub
    Private Sub _Image1_209_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _Image1_209.Click
        ' 209 = 179 + 10 × 3.
        VerCor(209)
    End Sub
    Private Sub _Image1_219_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _Image1_219.Click
        ' 219 = 179 + 10 × 4.
        VerCor(219)
    End Sub
    Private Sub _Image1_229_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _Image1_229.Click
        ' 229 = 179 + 10 × 5.
        VerCor(229)
    End Sub
    Private Sub _Image1_239_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _Image1_239.Click
        ' 239 = 179 + 10 × 6.
        VerCor(239)
    End Sub
    Private Sub _Image1_249_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _Image1_249.Click
        ' 249 = 179 + 10 × 7. With the 250 to 255 block, every number from 91 through 255 has
        ' exactly one handler in this file.
        VerCor(249)
    End Sub
    ''' <summary>
    ''' TextChanged fires on each change to txtCor's Text, whether typed or assigned in code, and
    ''' this body runs nothing. The Handles clause still needs a txtCor WithEvents field in the
    ''' designer part for the class to compile.
    ''' </summary>
    Private Sub txtCor_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtCor.TextChanged

    End Sub
End Class
