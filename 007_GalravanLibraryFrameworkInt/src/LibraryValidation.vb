Imports System.Management
Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports Galravan.Library.Log
Imports Microsoft.Win32 'Acesso ao registro do windows
''' <summary>
''' Builds and checks installation and activation codes for a product. It assembles a hyphenated
''' install code from the shared property values and the volume serial number, then scrambles it
''' with a one-character-for-one substitution. It keeps usage counters per serial in the OLE DB
''' table ApwrPInfo. It mirrors those values in two HKEY_LOCAL_MACHINE keys chosen by product code,
''' so the registry copy can be compared with the table copy.
''' </summary>
Public Class LibraryValidation

    ''' <summary>
    ''' Per-instance error reporter. Every Catch block hands the current Err to it with its own
    ''' LIBVALIDAT code, and then the method returns its fallback value ("", False or Nothing).
    ''' </summary>
    Private LibraryError As New LibraryError
    ''' <summary>
    ''' The helper objects below are Shared and created lazily on first use. The database methods
    ''' set LibraryConnection back to Nothing in their Finally blocks, so each call builds a fresh
    ''' one. EditInfo_Olesve32 does the same for LibrarySystem.
    ''' </summary>
    Private Shared LibrarySystem As LibrarySystem
    Private Shared LibraryApplication As LibraryApplication
    Private Shared LibraryConnection As LibraryConnection
    ''' <summary>
    ''' The property backing fields are Shared, so a value set through one instance is seen by every
    ''' instance. CreateCodInstalation reads them directly, so the properties must be set before it
    ''' is called.
    ''' </summary>
    Private Shared mVar_NroSerie As String
    Private Shared mVar_CdKey As String
    Private Shared mVar_Versao As String
    ''' <summary>
    ''' Held as Object and read through ToString. CreateCodInstalation replaces an empty value with
    ''' "5396" before using it in segment 4.
    ''' </summary>
    Private Shared mVar_Cod_Produto As Object
    Private Shared mVar_DtInstalacao As String
    ''' <summary>
    ''' Class name passed to every error report so the logged entry identifies this class.
    ''' </summary>
    Private Shared mVar_NameClass As String = "LibraryValidation"

    ''' <summary>
    ''' Only the first two characters are used. They become the start of the first segment of the
    ''' install code, and "00" is used when the value is empty.
    ''' </summary>
    Public Property Dt_Instalacao As String
        Get
            Return mVar_DtInstalacao
        End Get
        Set(value As String)
            mVar_DtInstalacao = value
        End Set
    End Property

    ''' <summary>
    ''' Becomes the third segment of the install code, padded on the right with "5" up to four
    ''' characters.
    ''' </summary>
    Public Property Cod_Produto As Object
        Get
            Return mVar_Cod_Produto
        End Get
        Set(value As Object)
            mVar_Cod_Produto = value
        End Set
    End Property

    ''' <summary>
    ''' Appended after the two date characters to form the first segment of the install code. Longer
    ''' values make that segment longer than four characters.
    ''' </summary>
    Public Property Versao As String
        Get
            Return mVar_Versao
        End Get
        Set(value As String)
            mVar_Versao = value
        End Set
    End Property

    ''' <summary>
    ''' Becomes the fourth segment of the install code, padded on the right with "A" up to four
    ''' characters.
    ''' </summary>
    Public Property CdKey As String
        Get
            Return mVar_CdKey
        End Get
        Set(value As String)
            mVar_CdKey = value
        End Set
    End Property

    ''' <summary>
    ''' Supplies the last two segments of the install code. Characters 2, 1, 3 and 9 form one
    ''' segment, and characters 5 to 8 form the other.
    ''' </summary>
    Public Property NroSerie As String
        Get
            Return mVar_NroSerie
        End Get
        Set(value As String)
            mVar_NroSerie = value
        End Set
    End Property

    ''' <summary>
    ''' Assembles six segments from the shared properties and the volume serial, joins them with
    ''' hyphens, then encodes the result with EncriptCode when TypeCript is "E" or with DecriptCode
    ''' when it is "D". Any other TypeCript returns Nothing. If Cod_Produto was never set, its
    ''' ToString raises, and the Catch returns "".
    ''' </summary>
    Function CreateCodInstalation(ApplicationSoft As String, TypeCript As String)
        Dim CodeOw As String = ""
        Dim CodeApp As String = ""
        Dim pCodigoApp As String = mVar_CdKey
        Dim pVerPrograma As String = mVar_Versao
        Dim pNumeroSerie As String = mVar_NroSerie
        Dim pDataInstalacao As String = mVar_DtInstalacao
        Dim Path_System As String = ""
        Dim VolumeSerialNumber As String = ""
        Dim AVA_GERAR_SERIE As Object = Nothing

        Try
            ' LibrarySystem is created on first use and then reused, because it is Shared.
            If LibrarySystem Is Nothing Then : LibrarySystem = New LibrarySystem : End If
            With LibrarySystem
                Path_System = .SystemDir("C")
                VolumeSerialNumber = .VolumeSerialNumber.ToString.Trim

                ' The name is upper-cased, so the match ignores case. "APWR" and "APOWER" read the
                ' same setting, and any unrecognised name falls back to CodApp6.
                Select Case UCase(ApplicationSoft)
                    Case "APWR" : CodeOw = My.Settings.CodeApwr
                    Case "APOWER" : CodeOw = My.Settings.CodeApwr
                    Case "AHID" : CodeOw = My.Settings.CodAhid
                    Case "CODAPP3" : CodeOw = My.Settings.CodApp3
                    Case "CODAPP4" : CodeOw = My.Settings.CodApp4
                    Case "CODAPP5" : CodeOw = My.Settings.CodApp5
                    Case Else : CodeOw = My.Settings.CodApp6
                End Select
            End With

            ' A fixed fallback is used when no volume serial is found, so segment 3 still has
            ' characters to pick from.
            If VolumeSerialNumber.ToString = "" Then : VolumeSerialNumber = "A56892145F56698" : End If
            If mVar_Cod_Produto.ToString = "" Then : mVar_Cod_Produto = "5396" : End If


            '..Geração do código
            'Define código de instalação em segmentos com base na identificação da aplicação de execução
            Dim ND As String = ""
            Dim Seg_1_CodInstall As String = "00"
            Dim Seg_2_CodInstall As String = ""
            Dim Seg_3_CodInstall As String = ""
            Dim Seg_4_CodInstall As String = ""
            Dim Seg_5_CodInstall As String = ""
            Dim Seg_6_CodInstall As String = ""
            Dim Seg_7_CodInstall As String = ""
            ' Mid is 1-based, so this takes the first two characters of the install date. For
            ' "15032024" the prefix is "15".
            If mVar_DtInstalacao <> "" Then : Seg_1_CodInstall = Mid(mVar_DtInstalacao, 1, 2) : End If
            ' The date prefix and the version together form the first dash-separated segment. For
            ' date "15032024" and version "1" this is "151", which is padded to "151E". Padding
            ' never truncates, so prefix "15" with version "2.0.1" stays "152.0.1".
            Seg_2_CodInstall = (Seg_1_CodInstall & mVar_Versao)
            Seg_2_CodInstall = CompleteInstallCode(Seg_2_CodInstall, 4, 1)

            ' Characters 7, 2, 6 and 1 of the volume serial, in that order. For "ABCDEFGH" this
            ' gives "GBFA". Mid returns "" past the end, so a short serial gives fewer characters,
            ' and padding with "1" fills the gap.
            Seg_3_CodInstall = Mid(VolumeSerialNumber, 7, 1) &
                               Mid(VolumeSerialNumber, 2, 1) &
                               Mid(VolumeSerialNumber, 6, 1) &
                               Mid(VolumeSerialNumber, 1, 1)
            Seg_3_CodInstall = CompleteInstallCode(Seg_3_CodInstall, 4, 2)

            ' Product code padded with "5". For example, "53" becomes "5355".
            Seg_4_CodInstall = (mVar_Cod_Produto)
            Seg_4_CodInstall = CompleteInstallCode(Seg_4_CodInstall, 4, 3)

            Seg_5_CodInstall = (mVar_CdKey)
            Seg_5_CodInstall = CompleteInstallCode(Seg_5_CodInstall, 4, 4)

            ' Characters 2, 1, 3 and 9 of the serial number. For "123456789" this gives "2139",
            ' and padding with "F" applies if the serial is shorter.
            Seg_6_CodInstall = Mid(mVar_NroSerie, 2, 1) &
                                 Mid(mVar_NroSerie, 1, 1) &
                                 Mid(mVar_NroSerie, 3, 1) &
                                 Mid(mVar_NroSerie, 9, 1)
            Seg_6_CodInstall = CompleteInstallCode(Seg_6_CodInstall, 4, 5)

            ' Characters 5 to 8 of the serial number. For "123456789" this gives "5678". Serie 6
            ' falls to the Case Else filler "P".
            Seg_7_CodInstall = Mid(mVar_NroSerie, 5, 4)
            Seg_7_CodInstall = CompleteInstallCode(Seg_7_CodInstall, 4, 6)

            ' When every segment is exactly four characters, the result is 29 characters long,
            ' with hyphens at positions 5, 10, 15, 20 and 25. ArrayInfo_CodeInstalation slices by
            ' these fixed positions.
            ND = (Seg_2_CodInstall & "-" &
                  Seg_3_CodInstall & "-" &
                  Seg_4_CodInstall & "-" &
                  Seg_5_CodInstall & "-" &
                  Seg_6_CodInstall & "-" &
                  Seg_7_CodInstall)

            Select Case TypeCript
                Case "E" : AVA_GERAR_SERIE = EncriptCode(ND)
                Case "D" : AVA_GERAR_SERIE = DecriptCode(ND)
            End Select

            Return AVA_GERAR_SERIE

        Catch ex As Exception
            ' On any failure the error is logged and an empty string is returned instead of a
            ' code.
            With LibraryError : .CreateErrorGalravan(Err, "Erro ao validar as informações de código de instalação do sistema.", False,
                                           mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "LIBVALIDAT002", False, "", "helpdesk@vendor.example")
            End With
            Return ""
        Finally

        End Try
    End Function

    ''' <summary>
    ''' Right-pads Code to at least four characters, using a filler chosen by Serie: 0 uses "8", 1
    ''' uses "E", 2 uses "1", 3 uses "5", 4 uses "A", 5 uses "F", and any other value uses "P".
    ''' Input already four or more characters long is returned unchanged. For example, ("7", Serie
    ''' 2) returns "7111" and ("ABCDEF", Serie 1) returns "ABCDEF".
    ''' </summary>
    Function CompleteInstallCode(Code As String, Optional Tam As Integer = 4, Optional Serie As Integer = 0) As String
        Dim rst_code As String = Code
        Select Case Serie
            Case 0
                Do While rst_code.Length < 4 : rst_code &= "8" : Loop
            Case 1
                Do While rst_code.Length < 4 : rst_code &= "E" : Loop
            Case 2
                Do While rst_code.Length < 4 : rst_code &= "1" : Loop
            Case 3
                Do While rst_code.Length < 4 : rst_code &= "5" : Loop
            Case 4
                Do While rst_code.Length < 4 : rst_code &= "A" : Loop
            Case 5
                Do While rst_code.Length < 4 : rst_code &= "F" : Loop
            Case Else
                Do While rst_code.Length < 4 : rst_code &= "P" : Loop
        End Select

        Return rst_code
    End Function

    ''' <summary>
    ''' Decodes an install code produced with TypeCript "E" and slices it at fixed positions. This
    ''' only lines up when every segment was exactly four characters. Going by positions, not
    ''' variable names: element 0 is the date prefix, element 1 is the two characters after it,
    ''' element 2 is segment 4 (product code), element 3 is segment 5 (CdKey), and element 4 is
    ''' segment 3 (volume serial characters).
    ''' </summary>
    Function ArrayInfo_CodeInstalation(CodeInstalation As String) As Object()
        Dim decode_install As String = DecriptCode(CodeInstalation)
        Dim CodeInstall1, CodeSerial1, codeVersao1, codeVersao2, codeSerie As String
        Dim rst_info(5) As Object

        Try
            CodeInstall1 = Mid(decode_install, 1, 2)
            codeSerie = Mid(decode_install, 3, 2)
            CodeSerial1 = Mid(decode_install, 11, 4)
            codeVersao1 = Mid(decode_install, 16, 4)
            codeVersao2 = Mid(decode_install, 6, 4)

            ' Rebuilds the serial from segments 6 and 7. Positions 22, 21 and 23 hold serial
            ' characters 1, 2 and 3, positions 26 to 29 hold characters 5 to 8, and position 24
            ' holds character 9. For serial "123456789" this yields "123-56789-" followed by
            ' codeSerie.
            Dim codeSerieN As String = Mid(decode_install, 22, 1) &
                                       Mid(decode_install, 21, 1) &
                                       Mid(decode_install, 23, 1) & "-" &
                                       Mid(decode_install, 26, 4) &
                                       Mid(decode_install, 24, 1) & "-" &
                                       codeSerie

            rst_info(0) = CodeInstall1
            rst_info(1) = codeSerie
            rst_info(2) = CodeSerial1
            rst_info(3) = codeVersao1
            rst_info(4) = codeVersao2
            rst_info(5) = codeSerieN
            Return rst_info

        Catch ex As Exception
            With LibraryError : .CreateErrorGalravan(Err, "Erro ao carregar as informações relacionadas à instalação da aplicação !", False,
                                                   mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "LIBVALIDAT006", False, "", "helpdesk@vendor.example")
            End With
            Return Nothing
        End Try

    End Function

    'Faz validação de codigo autorização gerado a partir do código de instalação product
    Function ValidateCodeAutorization(CodeInstall As String, CodeAuto As String, CodP As String)
        ' Recomputes the authorization string from the install code and compares it with the
        ' supplied one, ignoring surrounding spaces. Only on a match does it write the HX007
        ' marker to the two registry keys chosen by CodP: "2563" selects the keys ending in 12,
        ' and every other code selects those ending in 11. It returns False on a mismatch or on
        ' any failure.
        Dim cAutorizToken As Object = CreateCodeAutorization(CodeInstall)
        Dim RegRT As String = ""
        Dim FileRT As String = ""

        Try
            ' If CreateCodeAutorization failed and returned Nothing, ToString raises here, and the
            ' Catch returns False.
            If cAutorizToken.ToString.Trim <> CodeAuto.Trim Then : Return False : End If

            Select Case CodP
                Case "1205"
                    FileRT = "HKEY_LOCAL_MACHINE\SOFTWARE\Classes\DefaultIcon\{00A21932AF-4002-0001-A006DD021AE11}".ToString
                    RegRT = "HKEY_LOCAL_MACHINE\SOFTWARE\Classes\CLSID\{00A21932AF-4002-0001-A006DD021AE11}".ToString
                Case "2563"
                    FileRT = "HKEY_LOCAL_MACHINE\SOFTWARE\Classes\DefaultIcon\{00A21932AF-4002-0001-A006DD021AE12}".ToString
                    RegRT = "HKEY_LOCAL_MACHINE\SOFTWARE\Classes\CLSID\{00A21932AF-4002-0001-A006DD021AE12}".ToString
                Case Else
                    FileRT = "HKEY_LOCAL_MACHINE\SOFTWARE\Classes\DefaultIcon\{00A21932AF-4002-0001-A006DD021AE11}".ToString
                    RegRT = "HKEY_LOCAL_MACHINE\SOFTWARE\Classes\CLSID\{00A21932AF-4002-0001-A006DD021AE11}".ToString
            End Select

            ' The DefaultIcon key receives the marker encoded, while the CLSID key receives it as
            ' plain text. Writing under HKEY_LOCAL_MACHINE normally needs administrative rights,
            ' and a refusal ends in the Catch with False.
            My.Computer.Registry.SetValue(FileRT, "HX007", EncriptCode("HHH211"))
            My.Computer.Registry.SetValue(RegRT, "HX007", "HHH211")
            Return True

        Catch ex As Exception
            With LibraryError : .CreateErrorGalravan(Err, "Erro ao validar as informações de instalação e configuração do software !", False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "LIBVALIDAT004", False, "", "helpdesk@vendor.example")
            End With
            Return False
        End Try

    End Function

    'De acordo com o codigo de instalação retorna o código de liberação de acesso , baseado em informação 
    '  de acesso para o windows
    Function CreateCodeAutorization(CodeInstall As String)
        ' Maps each character of the install code to zero, one or two characters and concatenates
        ' the results. Letters are matched case-insensitively and hyphens are dropped. For
        ' example, "A1-B" gives "09" + "U" + "" + "A" = "09UA". Several inputs share an output
        ' ("M", "Q", "Z" and "0" all give "3"), so the mapping cannot be reversed.
        Dim cod As String = ""
        Dim cCodeAutor As String = ""

        Try
            For i As Integer = 0 To CodeInstall.Length - 1
                cod = CodeInstall(i)
                Select Case UCase(cod)
                    Case "A", "V", "J" : cCodeAutor &= "09"
                    Case "W", "E", "K" : cCodeAutor &= "11"
                    Case "M", "Q", "Z" : cCodeAutor &= "3"
                    Case "G", "Y", "X" : cCodeAutor &= "88"
                    Case "B" : cCodeAutor &= "A"
                    Case "C", "I", "L" : cCodeAutor &= "1"
                    Case "F", "O", "S" : cCodeAutor &= "12"
                    Case "H", "N" : cCodeAutor &= "4"
                    Case "P" : cCodeAutor &= "7"
                    Case "R", "T", "U" : cCodeAutor &= "6"
                    Case "D" : cCodeAutor &= "Y"
                    Case "0" : cCodeAutor &= "3"
                    Case "1" : cCodeAutor &= "U"
                    Case "2" : cCodeAutor &= "2"
                    Case "3" : cCodeAutor &= "1"
                    Case "4" : cCodeAutor &= "0"
                    Case "5" : cCodeAutor &= "8"
                    Case "6" : cCodeAutor &= "4"
                    Case "7" : cCodeAutor &= "5"
                    Case "8" : cCodeAutor &= "6"
                    Case "9" : cCodeAutor &= "7"
                    Case "-" : cCodeAutor &= ""
                    ' Any character outside 0-9, A-Z and "-" appends the current day multiplied by
                    ' the current month. On day 5 of month 3 that is "15", so codes containing
                    ' such characters (such as "@" from EncriptCode) only match on a day with the
                    ' same product.
                    Case Else : cCodeAutor &= (Today.Day * Today.Month).ToString
                End Select
            Next

            Return cCodeAutor

        Catch ex As Exception
            With LibraryError : .CreateErrorGalravan(Err, "Erro ao validar classe de autorização de windows e permissões da aplicação !.", False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "LIBVALIDAT005", False, "", "helpdesk@vendor.example")
            End With
            Return Nothing
        Finally

        End Try

    End Function

    '..Encripta o codigo de ativação
    Function EncriptCode(Code As String)
        ' Substitutes each character one for one through a fixed table, so the output has the same
        ' length as the input. Lowercase letters are upper-cased first, hyphens pass through, and
        ' any other character becomes "@". For example, "12-AB" becomes "49-W0".
        Dim NV As String = ""
        Dim rst As String = ""
        Try
            For i As Integer = 0 To Code.Length - 1
                NV = Code(i)
                Select Case UCase(NV)
                    Case "0" : rst &= "7"
                    Case "1" : rst &= "4"
                    Case "2" : rst &= "9"
                    Case "3" : rst &= "A"
                    Case "4" : rst &= "8"
                    Case "5" : rst &= "C"
                    Case "6" : rst &= "3"
                    Case "7" : rst &= "2"
                    Case "8" : rst &= "T"
                    Case "9" : rst &= "U"
                    Case "A" : rst &= "W"
                    Case "B" : rst &= "0"
                    Case "C" : rst &= "1"
                    Case "D" : rst &= "R"
                    Case "E" : rst &= "M"
                    Case "F" : rst &= "J"
                    Case "G" : rst &= "5"
                    Case "H" : rst &= "O"
                    Case "I" : rst &= "P"
                    Case "J" : rst &= "E"
                    Case "K" : rst &= "D"
                    Case "L" : rst &= "V"
                    Case "M" : rst &= "Z"
                    Case "N" : rst &= "6"
                    Case "O" : rst &= "F"
                    Case "P" : rst &= "Q"
                    Case "Q" : rst &= "H"
                    Case "R" : rst &= "X"
                    Case "S" : rst &= "I"
                    Case "T" : rst &= "N"
                    Case "U" : rst &= "G"
                    Case "V" : rst &= "B"
                    Case "X" : rst &= "L"
                    Case "Z" : rst &= "S"
                    Case "W" : rst &= "Y"
                    Case "Y" : rst &= "K"
                    Case "-" : rst &= "-"
                    Case Else : rst &= "@"
                End Select
            Next

            Return rst

        Catch ex As Exception
            With LibraryError : .CreateErrorGalravan(Err, "Erro ao configurar o código de instalação da aplicação. Favor entrar em contato com nosso suporte técnico !", False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "LIBVALIDAT003", False, "", "helpdesk@vendor.example")
            End With
            Return ""
        End Try

    End Function

    '..Decripta o codigo de ativação
    Function DecriptCode(Code As String)
        ' Applies the reverse of EncriptCode's table, so DecriptCode("49-W0") gives "12-AB". A
        ' round trip restores only 0-9, A-Z and "-", because every other character was turned into
        ' "@", which decodes back to "@".
        Dim NV As String = ""
        Dim rst As String = ""
        Try
            For i As Integer = 0 To Code.Length - 1
                NV = Code(i)
                Select Case UCase(NV)
                    Case "7" : rst &= "0"
                    Case "4" : rst &= "1"
                    Case "9" : rst &= "2"
                    Case "A" : rst &= "3"
                    Case "8" : rst &= "4"
                    Case "C" : rst &= "5"
                    Case "3" : rst &= "6"
                    Case "2" : rst &= "7"
                    Case "T" : rst &= "8"
                    Case "U" : rst &= "9"
                    Case "W" : rst &= "A"
                    Case "0" : rst &= "B"
                    Case "1" : rst &= "C"
                    Case "R" : rst &= "D"
                    Case "M" : rst &= "E"
                    Case "J" : rst &= "F"
                    Case "5" : rst &= "G"
                    Case "O" : rst &= "H"
                    Case "P" : rst &= "I"
                    Case "E" : rst &= "J"
                    Case "D" : rst &= "K"
                    Case "V" : rst &= "L"
                    Case "Z" : rst &= "M"
                    Case "6" : rst &= "N"
                    Case "F" : rst &= "O"
                    Case "Q" : rst &= "P"
                    Case "H" : rst &= "Q"
                    Case "X" : rst &= "R"
                    Case "I" : rst &= "S"
                    Case "N" : rst &= "T"
                    Case "G" : rst &= "U"
                    Case "B" : rst &= "V"
                    Case "L" : rst &= "X"
                    Case "S" : rst &= "Z"
                    Case "Y" : rst &= "W"
                    Case "K" : rst &= "Y"
                    Case "-" : rst &= "-"
                    Case Else : rst &= "@"
                End Select
            Next
            Return rst

        Catch ex As Exception
            With LibraryError : .CreateErrorGalravan(Err, "Erro ao configurar o código de instalação da aplicação. Favor entrar em contato com nosso suporte técnico !", False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "LIBVALIDAT003", False, "", "helpdesk@vendor.example")
            End With
            Return ""
        End Try

    End Function

    '..Lê o arquivo Olesve32 e verifica se a aplicação existe, caso não exista retorna uma chave de ativação temporária
    ' Esta chave temporária deverá ser trocada após a geração do código de instalação
    Function ExistSoftware(S As String) As Object()
        ' Looks up the serial in ApwrPInfo without changing the table. For a found row, elements 0
        ' to 5 receive SERIAL, DI, DE, EX, DS and ATH as text, and element 7 is True when ATH is
        ' non-empty. Without a row, it returns the serial, today twice as ddMMyyyy, "0", "15" and
        ' "", leaving element 7 as Nothing. It returns Nothing on failure.
        Dim Rst(10) As Object
        Dim ConnOleDb As OleDbConnection

        Try
            Dim Day As String
            Dim Month As String
            Dim Year As String
            Dim TBoleInfo As New DataTable
            Dim data_init As String
            Day = Date.Today.Day
            Month = Date.Today.Month
            Year = Date.Today.Year

            ' Pads day and month to two digits so the date text always has eight characters. Day 5
            ' of month 3 gives "05" and "03".
            If Day.Length < 2 Then : Day = ("0" & Day) : End If
            If Month.Length < 2 Then : Month = ("0" & Month) : End If
            data_init = (Day & Month & Year)


            If LibraryConnection Is Nothing Then : LibraryConnection = New LibraryConnection : End If
            With LibraryConnection
                ConnOleDb = .ConnectionDatabase_OleDb()
            End With

            ' The OLE DB provider binds "?" placeholders by position, not by name. A Nothing
            ' serial is sent as an empty string, which matches no row unless such a row exists.
            Dim AdapterOleDb As New OleDbDataAdapter("SELECT * FROM ApwrPInfo WHERE SERIAL = ?", ConnOleDb)
            AdapterOleDb.SelectCommand.Parameters.AddWithValue("@SERIAL", If(S, String.Empty))
            AdapterOleDb.Fill(TBoleInfo)

            If TBoleInfo.Rows.Count > 0 Then
                Dim RowOleInfo As DataRow = TBoleInfo.Rows(0)

                ' An authorization stored in ATH marks the row as activated. Callers read this
                ' flag from element 7.
                If RowOleInfo("ATH").ToString <> "" Then
                    Rst(7) = True
                Else
                    Rst(7) = False
                End If
                Rst(0) = RowOleInfo("SERIAL").ToString
                Rst(1) = RowOleInfo("DI").ToString
                Rst(2) = RowOleInfo("DE").ToString
                Rst(3) = RowOleInfo("EX").ToString
                Rst(4) = RowOleInfo("DS").ToString
                Rst(5) = RowOleInfo("ATH").ToString
            Else
                Rst(0) = S
                Rst(1) = data_init
                Rst(2) = data_init
                Rst(3) = "0"
                Rst(4) = "15"
                Rst(5) = ""
            End If
            Return Rst

        Catch ex As Exception
            With LibraryError
                .CreateErrorGalravan(Err, "Erro de validação na autorização da aplicação!", True, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "LIBVALIDAT009", False, "", "helpdesk@vendor.example")
            End With
            Return Nothing

        Finally
            ' The shared connection helper is discarded, and the connection is closed only if it
            ' was left open, so the next call starts from a new helper.
            LibraryConnection = Nothing
            If Not ConnOleDb Is Nothing AndAlso ConnOleDb.State = ConnectionState.Open Then : ConnOleDb.Close() : End If
            ConnOleDb = Nothing

        End Try
    End Function

    '..Nessa function colocamos o valor referente ao codigo retornado pelo suporte baseado nas informações de serie da aplicação
    '..Depois que é definido o codigo de instalação, este codigo de instalação gera um serial correspondente
    Function SetInfo_Olesve32(AtH As String, S As String)
        ' Stores the authorization text in ATH for the given serial. It returns True even when no
        ' row matches, because the affected-row count is not checked. OleDbCommand does not open
        ' its connection, so this relies on ConnectionDatabase_OleDb returning an open one.
        Dim ConnOleDb As OleDbConnection
        Dim Rst(10) As Object

        Try
            Dim CmdOleDb As OleDbCommand
            Dim CmdTxt As String = "UPDATE ApwrPInfo SET ATH = ? WHERE SERIAL = ?"
            If LibraryConnection Is Nothing Then : LibraryConnection = New LibraryConnection : End If
            With LibraryConnection
                ConnOleDb = .ConnectionDatabase_OleDb()
            End With

            CmdOleDb = New OleDbCommand
            With CmdOleDb
                .CommandText = CmdTxt
                .CommandType = CommandType.Text
                .Connection = ConnOleDb
                ' Parameters are added in the same order as the placeholders (ATH first, then
                ' SERIAL), which is what positional binding requires.
                .Parameters.AddWithValue("@ATH", If(AtH, String.Empty))
                .Parameters.AddWithValue("@SERIAL", If(S, String.Empty))
                .ExecuteNonQuery()
            End With

            Return True
        Catch ex As Exception
            With LibraryError : .CreateErrorGalravan(Err, "Inconsistências na realização de configuração de arquivos DWG. Entre em contato com nosso suporte técnico !", True, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "LIBVALIDAT010", False, "", "helpdesk@vendor.example") : End With
            Return False
        Finally
            If Not ConnOleDb Is Nothing AndAlso ConnOleDb.State = ConnectionState.Open Then : ConnOleDb.Close() : End If
            ConnOleDb = Nothing
            LibraryConnection = Nothing
        End Try

    End Function


    '..Cria uma chave de validação para a aplicaçào caso ela já esteja usada
    Function CreateKeyValidation(S As String)
        ' Overwrites EX with '50' and DS with '0' for the serial. ValidateRegEdit calls this when
        ' the registry copy disagrees with the table. It returns Nothing when no connection is
        ' available, True after the update whether or not a row matched, and False on failure.
        Dim ConnOleDb As OleDbConnection
        Dim Rst(9) As Object
        Dim ExecOk As Boolean = False
        Dim CmdOleDb As OleDbCommand
        Dim TBoleInfo As New DataTable
        Dim CmdTxt As String = ""

        Try

            If LibraryConnection Is Nothing Then : LibraryConnection = New LibraryConnection : End If
            With LibraryConnection
                ConnOleDb = .ConnectionDatabase_OleDb()
            End With

            If ConnOleDb Is Nothing Then : Return Nothing : End If
            CmdTxt = "UPDATE ApwrPInfo SET EX = '50', DS = '0' WHERE SERIAL = ?"

            If CmdTxt <> "" Then

                Dim ResultCommandId As Object = Nothing
                CmdOleDb = New OleDbCommand

                With CmdOleDb
                    .CommandType = CommandType.Text
                    .CommandText = CmdTxt
                    .Connection = ConnOleDb
                    .Parameters.AddWithValue("@SERIAL", If(S, String.Empty))
                    ResultCommandId = .ExecuteNonQuery
                End With

            End If

            Return True

        Catch ex As Exception
            With LibraryError : .CreateErrorGalravan(Err, "Erro de validação de chaves do sistema para criação de DWG !", False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "LIBVALIDAT012", False, "", "helpdesk@vendor.example")
            End With
            Return False
        Finally
            If Not ConnOleDb Is Nothing AndAlso ConnOleDb.State = ConnectionState.Open Then : ConnOleDb.Close() : End If
            ConnOleDb = Nothing
            LibraryConnection = Nothing
        End Try

    End Function

    '..Nessa funçao carrega as informações da configuração referentes aos arquivos DWG
    Function EditInfo_Olesve32(NS As String) As Object()
        Dim ConnOleDb As OleDbConnection
        Dim Rst(9) As Object
        Dim ExecOk As Boolean = False

        Try
            Dim PathSis As String
            If LibrarySystem Is Nothing Then : LibrarySystem = New LibrarySystem : End If
            If LibraryConnection Is Nothing Then : LibraryConnection = New LibraryConnection : End If
            With LibrarySystem
                PathSis = .SystemDir("C")
            End With

            Dim TBoleInfo As New DataTable
            With LibraryConnection
                ConnOleDb = .ConnectionDatabase_OleDb()
            End With

            If ConnOleDb Is Nothing Then : Return Nothing : End If
            Dim AdapterOleDb As New OleDbDataAdapter("SELECT * FROM ApwrPInfo WHERE SERIAL = ?", ConnOleDb)
            AdapterOleDb.SelectCommand.Parameters.AddWithValue("@SERIAL", If(NS, String.Empty))
            AdapterOleDb.Fill(TBoleInfo)

            '//// Atribuição de valores e Validação das informações de uso na aplicação
            Dim data_prog As Date = Date.Today
            ' Today's date with separators stripped, giving the same eight-character ddMMyyyy
            ' shape that ExistSoftware stores.
            Dim data_today As String = data_prog.ToString("dd/MM/yyyy").ToString.Replace("/", "")
            Dim APLI_SER As String = ""
            Dim DATA_INS_ANT As String = data_today
            Dim DATA_INS As String = data_today
            Dim DATA_EXU As String = "1"
            Dim DS As String = "15"
            Dim ATH As String = ""
            Dim CmdTxt As String = ""
            Dim CmdParams As New List(Of Object)

            '..Carrega e verifica informações
            If TBoleInfo.Rows.Count > 0 Then
                Dim RowOleInfo As DataRow = TBoleInfo.Rows(0)
                APLI_SER = RowOleInfo("SERIAL").ToString
                DATA_INS_ANT = RowOleInfo("DI").ToString
                DATA_INS = RowOleInfo("DE").ToString
                DATA_EXU = RowOleInfo("EX").ToString
                DS = RowOleInfo("DS").ToString
                ATH = RowOleInfo("ATH").ToString
            End If

            ' An empty EX counts as "1", so that Integer.Parse below has a number to read.
            If DATA_EXU = "" Then : DATA_EXU = "1" : End If

            '..Se não existir informação de serial cria um serial no banco de dados com as informações estabelecida
            If APLI_SER = "" Then
                CmdTxt = "INSERT INTO ApwrPInfo(SERIAL, DI, DS, EX, DE) VALUES (?, ?, '15', '1', ?)"
                CmdParams.Add(If(NS, String.Empty))
                CmdParams.Add(data_today)
                CmdParams.Add(data_today)
            ElseIf ATH = "" AndAlso data_today <> DATA_INS Then
                DATA_EXU = (Integer.Parse(DATA_EXU) + 1).ToString
                DS = (Integer.Parse(DS) - 1).ToString
                CmdTxt = "UPDATE ApwrPInfo SET EX = ?, DS = ?, DE = ? WHERE SERIAL = ?"
                CmdParams.Add(DATA_EXU)
                CmdParams.Add(DS)
                CmdParams.Add(data_today)
                CmdParams.Add(If(NS, String.Empty))
            End If

            '..Executa arquivo de comando
            If CmdTxt <> "" Then
                Dim ResultCommandId As Object = Nothing
                Dim CmdOleDb As New OleDbCommand
                With CmdOleDb
                    .CommandType = CommandType.Text
                    .CommandText = CmdTxt
                    .Connection = ConnOleDb
                    ' Each value is added with the name "?", because only the order matters for
                    ' OLE DB. The list was filled in placeholder order by whichever branch built
                    ' CmdTxt.
                    For Each CmdParam As Object In CmdParams
                        .Parameters.AddWithValue("?", CmdParam)
                    Next
                    ResultCommandId = .ExecuteNonQuery
                End With
            End If

            Rst(0) = NS
            Rst(1) = DATA_INS_ANT
            Rst(2) = DATA_INS
            Rst(3) = DATA_EXU
            Rst(4) = DS
            Rst(5) = ATH
            Return Rst

        Catch ex As Exception
            With LibraryError : .CreateErrorGalravan(Err, "Erro ao carregar as informações do system para a aplicação - 32", False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "LIBVALIDAT007", False, "", "helpdesk@vendor.example") : End With
            Return Nothing
        Finally
            If Not ConnOleDb Is Nothing AndAlso ConnOleDb.State = ConnectionState.Open Then : ConnOleDb.Close() : End If
            ConnOleDb = Nothing
            LibrarySystem = Nothing
            LibraryConnection = Nothing
        End Try

    End Function

    '..Seleciona os arquivos .reg para escrita de configuração no registro
    Function CreateRegEdit(CodP As String, ArrayInfoOle() As Object) As Object()
        Dim Rt As Object = Nothing
        Dim RtF As Object = Nothing
        Dim RegRT As String = ""
        Dim RegRT2 As String = ""
        Dim RegRT3 As String = ""
        ' The hive prefix is removed because Registry.LocalMachine.CreateSubKey takes a path
        ' relative to that hive. SetValue and GetValue take the full path instead.
        Dim str_RegReplace As String = "HKEY_LOCAL_MACHINE\SOFTWARE\Classes\DefaultIcon".ToString.Replace("HKEY_LOCAL_MACHINE\", "")
        Dim KeyWindows As Boolean = False
        Dim rst(3) As Object

        Try

            Select Case CodP
                Case "1205"
                    RegRT = str_RegReplace
                    RegRT2 = "HKEY_LOCAL_MACHINE\SOFTWARE\Classes\DefaultIcon\{00A21932AF-4002-0001-A006DD021AE11}".ToString
                    RegRT3 = "HKEY_LOCAL_MACHINE\SOFTWARE\Classes\CLSID\{00A21932AF-4002-0001-A006DD021AE11}".ToString
                Case "2563"
                    RegRT = str_RegReplace
                    RegRT2 = "HKEY_LOCAL_MACHINE\SOFTWARE\Classes\DefaultIcon\{00A21932AF-4002-0001-A006DD021AE12}".ToString
                    RegRT3 = "HKEY_LOCAL_MACHINE\SOFTWARE\Classes\CLSID\{00A21932AF-4002-0001-A006DD021AE12}".ToString
                Case Else
                    RegRT2 = "HKEY_LOCAL_MACHINE\SOFTWARE\Classes\DefaultIcon\{00A21932AF-4002-0001-A006DD021AE11}".ToString
                    RegRT3 = "HKEY_LOCAL_MACHINE\SOFTWARE\Classes\CLSID\{00A21932AF-4002-0001-A006DD021AE11}".ToString
            End Select

            Rt = My.Computer.Registry.GetValue(RegRT2, "HX007", Nothing)
            If Rt Is Nothing Then
                '..Caso não exista as informações no registro.
                RtF = My.Computer.Registry.LocalMachine.CreateSubKey(str_RegReplace)
                RtF = My.Computer.Registry.LocalMachine.CreateSubKey(RegRT)
                My.Computer.Registry.SetValue(RegRT2, "HX001", EncriptCode(ArrayInfoOle(0).ToString))
                My.Computer.Registry.SetValue(RegRT2, "HX002", EncriptCode(ArrayInfoOle(1).ToString))
                My.Computer.Registry.SetValue(RegRT2, "HX003", EncriptCode(ArrayInfoOle(2).ToString))
                My.Computer.Registry.SetValue(RegRT2, "HX004", EncriptCode(ArrayInfoOle(3).ToString))
                My.Computer.Registry.SetValue(RegRT2, "HX005", EncriptCode(ArrayInfoOle(4).ToString))
                My.Computer.Registry.SetValue(RegRT2, "HX006", EncriptCode(ArrayInfoOle(5).ToString))
                My.Computer.Registry.SetValue(RegRT2, "HX007", EncriptCode("HHH211"))
                My.Computer.Registry.SetValue(RegRT3, "HX001", EncriptCode(ArrayInfoOle(0).ToString))
                My.Computer.Registry.SetValue(RegRT3, "HX002", EncriptCode(ArrayInfoOle(1).ToString))
                My.Computer.Registry.SetValue(RegRT3, "HX003", EncriptCode(ArrayInfoOle(2).ToString))
                My.Computer.Registry.SetValue(RegRT3, "HX004", EncriptCode(ArrayInfoOle(3).ToString))
                My.Computer.Registry.SetValue(RegRT3, "HX005", EncriptCode(ArrayInfoOle(4).ToString))
                My.Computer.Registry.SetValue(RegRT3, "HX006", EncriptCode(ArrayInfoOle(5).ToString))
                My.Computer.Registry.SetValue(RegRT3, "HX007", "HHH211")
                KeyWindows = True
            End If

            ' The result holds the relative subkey (empty for codes other than "1205" and "2563"),
            ' the full DefaultIcon and CLSID key paths, and the DefaultIcon parent path.
            rst(0) = RegRT
            rst(1) = RegRT2
            rst(2) = RegRT3
            rst(3) = "HKEY_LOCAL_MACHINE\SOFTWARE\Classes\DefaultIcon"

            Return rst

        Catch ex As Exception
            With LibraryError : .CreateErrorGalravan(Err, "Err in execute registration windows file!", False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "LIBVALIDAT008", False, "", "helpdesk@vendor.example") : End With
            Return Nothing
        End Try

    End Function

    ''' <summary>
    ''' Calls CreateRegEdit to seed the registry if needed, then reads and decodes HX001 to HX007
    ''' from the DefaultIcon key returned in element 1. On any disagreement it calls
    ''' CreateKeyValidation for the serial, which sets EX to 50 and DS to 0. It returns True whether
    ''' or not a mismatch was found, and False only when an exception occurs.
    ''' </summary>
    Function ValidateRegEdit(CodP As String, ArrayInfoOle() As Object)
        Dim rstR(3) As Object

        Try
            rstR = CreateRegEdit(CodP, ArrayInfoOle)

            Dim LAC As String = ""
            Dim UAC As String = ""
            Dim IAC As String = ""
            Dim EAC As String = ""
            Dim AAC As String = ""
            Dim VAC As String = ""
            Dim StrVR As String = ""

            ' GetValue returns the String.Empty default when the value name is absent, and
            ' DecriptCode restores the original text because the stored values were written with
            ' EncriptCode.
            LAC = DecriptCode(My.Computer.Registry.GetValue(rstR(1), "HX001", String.Empty)).ToString
            UAC = DecriptCode(My.Computer.Registry.GetValue(rstR(1), "HX002", String.Empty)).ToString
            IAC = DecriptCode(My.Computer.Registry.GetValue(rstR(1), "HX003", String.Empty)).ToString
            EAC = DecriptCode(My.Computer.Registry.GetValue(rstR(1), "HX004", String.Empty)).ToString
            AAC = DecriptCode(My.Computer.Registry.GetValue(rstR(1), "HX005", String.Empty)).ToString
            VAC = DecriptCode(My.Computer.Registry.GetValue(rstR(1), "HX006", String.Empty)).ToString
            StrVR = DecriptCode(My.Computer.Registry.GetValue(rstR(1), "HX007", String.Empty)).ToString

            Dim RST2 As Boolean = True
            Dim narq As Integer = 0
            ' Reference value for the DS comparison, taken from the CodeExp application setting.
            Dim INSPE As Integer = My.Settings.CodeExp   ' Impedimento de instalação
            Dim VF_LAC As Integer = 0
            Dim VF_UAC As Integer = 0

            ' Empty stored counters are treated as "0" so that Integer.Parse succeeds.
            If EAC.ToString = "" Then : EAC = "0" : End If
            If AAC.ToString = "" Then : AAC = "0" : End If
            ' VF_LAC works out to the absolute value of the stored EX, and VF_UAC to the distance
            ' between CodeExp and the stored DS. With CodeExp 15, a stored DS of 14 gives 1 and
            ' passes, while 10 gives 5 and fails the check below.
            VF_LAC = narq - Integer.Parse(EAC)
            VF_UAC = INSPE - Integer.Parse(AAC)
            If VF_LAC < 0 Then : VF_LAC = VF_LAC * -1 : End If
            If VF_UAC < 0 Then : VF_UAC = VF_UAC * -1 : End If

            If ArrayInfoOle(3).ToString <> "" Then : narq = Integer.Parse(ArrayInfoOle(3).ToString) : End If
            If ArrayInfoOle(4).ToString <> "" Then : INSPE = Integer.Parse(ArrayInfoOle(4).ToString) : End If
            ' Serial, DI, DE and ATH must match the stored copies exactly. Either counter distance
            ' above 2 also counts as a mismatch.
            If ArrayInfoOle(0).ToString <> LAC Then : RST2 = False : End If
            If ArrayInfoOle(1).ToString <> UAC Then : RST2 = False : End If
            If ArrayInfoOle(2).ToString <> IAC Then : RST2 = False : End If
            If VF_LAC > 2 Then : RST2 = False : End If
            If VF_UAC > 2 Then : RST2 = False : End If
            If ArrayInfoOle(5).ToString <> VAC Then : RST2 = False : End If

            If RST2 = False Then : CreateKeyValidation(ArrayInfoOle(0).ToString) : End If

            Return True

        Catch ex As Exception
            With LibraryError : .CreateErrorGalravan(Err, "Erro de validação de registros !", False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "LIBVALIDAT011", False, "", "helpdesk@vendor.example") : End With
            Return False
        End Try

    End Function

    '..Verifica chave de validação no Windows
    Function KeyWindows(CodP As String) As String
        ' Selects the same key pair as CreateRegEdit and reads the marker from both keys. When the
        ' two values differ, the Boolean False is returned as the text "False", because the
        ' function returns String. Otherwise the shared value is returned, which is "" when both
        ' values are absent.
        Dim RegRT2 As String = ""
        Dim RegRT3 As String = ""
        Dim WKW As String
        Select Case CodP
            Case "1205"
                RegRT2 = "HKEY_LOCAL_MACHINE\SOFTWARE\Classes\DefaultIcon\{00A21932AF-4002-0001-A006DD021AE11}".ToString
                RegRT3 = "HKEY_LOCAL_MACHINE\SOFTWARE\Classes\CLSID\{00A21932AF-4002-0001-A006DD021AE11}".ToString
            Case "2563"
                RegRT2 = "HKEY_LOCAL_MACHINE\SOFTWARE\Classes\DefaultIcon\{00A21932AF-4002-0001-A006DD021AE12}".ToString
                RegRT3 = "HKEY_LOCAL_MACHINE\SOFTWARE\Classes\CLSID\{00A21932AF-4002-0001-A006DD021AE12}".ToString
            Case Else
                RegRT2 = "HKEY_LOCAL_MACHINE\SOFTWARE\Classes\DefaultIcon\{00A21932AF-4002-0001-A006DD021AE11}".ToString
                RegRT3 = "HKEY_LOCAL_MACHINE\SOFTWARE\Classes\CLSID\{00A21932AF-4002-0001-A006DD021AE11}".ToString
        End Select
        WKW = (My.Computer.Registry.GetValue(RegRT2, DecriptCode("HX007"), String.Empty)).ToString
        Dim WKW2 As String = (My.Computer.Registry.GetValue(RegRT3, "HX007", String.Empty)).ToString
        If WKW <> WKW2 Then : Return False : End If

        Return WKW

    End Function


End Class
