#Const Status = "Production"

<Global.System.Runtime.InteropServices.ProgId("LibraryApplication_NET.LibraryApplication")> _
Public Class LibraryApplication

    ''' <summary>
    ''' Parametro que não possui palavras acentuadas.
    ''' </summary>
    ''' <remarks>
    ''' Esta classe foi desenvolvida com objetivo funcional reservado para a 
    ''' estrutra de verificação de NroSerie e Autorização do software. Para casos
    ''' onde funções abstratas inerentes ao software, poderão ser realizados pelas DLL's
    ''' especificas do produto.
    ''' </remarks>
    ''' 
    ''' <page = 1 >
    ''' <param = mVar_NameClass >
    Const mVar_NameClass As String = "LibraryApplication"
    ''' </param>
    ''' <param = LibraryValidation >
    Dim LibraryValidation As LibraryValidation
    ''' </param>
    ''' </page>
    ''' 
    ''' <history>
    ''' 2011-03-07 : Declaração via código dos parametros de configuração
    ''' 2011-03-08 : Conteúdo bruto  e parametrização de classe
    ''' </history>

    ''' <page = 20 >
    ''' <function = Return_PathExe >
    Public Function Return_PathExe() As String
        ''' <description>
        ''' Retorna caminho bruto do executavel
        ''' </description>
        ''' <comment>
        ''' <history> 
        ''' <version ="Origem">2010-01-05</version> 
        ''' </comment>

        Dim CountExe As String
        ' The result always ends in the folder separator ("\" on Windows), so callers append names to it directly.
        CountExe = Microsoft.VisualBasic.Right(My.Application.Info.DirectoryPath, 1)

        If CountExe <> IO.Path.DirectorySeparatorChar Then
            Return_PathExe = My.Application.Info.DirectoryPath & IO.Path.DirectorySeparatorChar
        Else
            Return_PathExe = My.Application.Info.DirectoryPath
        End If

    End Function
    ''' </function>
    ''' </page>


    Public Function CallForm_NroSerie()
        ' Returns True whatever Main does, unless Main raises.
        Call Main()
        Return True
    End Function
    ''' </function>
    ''' </page>

    ''' <page = 20 >
    ''' <function = Return_PathInstalation >
    Public Function Return_PathInstalation() As String

        Dim CountExe As String
        Dim Limit As Short = 4
        Dim name_String As String = Return_PathExe()
        ' A folder path shorter than five characters gives Mid a negative length, which raises.
        Dim Limite As Short = Len(My.Application.Info.DirectoryPath)
        Dim Ref As String

        CountExe = Microsoft.VisualBasic.Right(name_String, 1)
        ' Return_PathExe always ends in a backslash, so Limit is 5: four name characters plus the
        ' separator.
        If CountExe = "\" Then
            Limit = 5
        End If
        ' "C:\App\Prog" (length 11) gives "C:\App", so the last folder is dropped only when its
        ' name has four characters.
        Ref = Mid(name_String, 1, Limite - Limit)

        CountExe = Microsoft.VisualBasic.Right(Ref, 1)
        If CountExe <> "\" Then
            Ref = Ref & "\"
        End If
        Return_PathInstalation = Ref
    End Function
    ''' </function>
    ''' </page>

    ''' <page = 20 >
    ''' <function = Return_PathCFGApplication >
    Public Function Return_PathCFGApplication() As String
        Dim PathInstalation As String = Return_PathInstalation()
        ' Every project and drawing path below is read from this file in the installation folder.
        Return_PathCFGApplication = PathInstalation & "Dratevio.cfg"
    End Function
    ''' </function>
    ''' </page>

    ''' <page = 20 >
    ''' <function = Return_PathFolderDWG >
    Public Function Return_PathFolderDWG() As String

        ' Unlike the COM and APWR folders, this one sits under the executable folder, not the
        ' installation folder.
        Return_PathFolderDWG = Return_PathExe() & "Dwg\"

    End Function
    ''' </function>
    ''' </page>
    Public Function Return_PathFolderCOM() As String
        Return_PathFolderCOM = Return_PathInstalation() & "COM\"
    End Function
    ''' </page>
    Public Function Return_PathFolderAPWR() As String
        Return_PathFolderAPWR = Return_PathInstalation() & "APWR\"
    End Function
    ''' </page>
    Public Function Return_File() As String
        ' Returns the same folder as Return_PathFolderAPWR, with no file name.
        Return_File = Return_PathInstalation() & "APWR\"
    End Function
    ''' </function>
    ''' </page>

    ''' </page>

    ''' <page = 20 >
    ''' <function = Return_PathCfgProjectDraw >
    Public Function Return_PathCfgProjectDraw() As String
        Dim PathCFGApplication As String = Return_PathCFGApplication()
        Dim PathInstalation As String = Return_PathInstalation()
        Dim CFG_AENGEPROJ As String = GALRAVAN_sGetCfg("AppData", "AENGEPROJ", PathCFGApplication)
        Dim CFG_AENGEDWG As String = GALRAVAN_sGetCfg("AppData", "AENGEDWG", PathCFGApplication)
        Dim CFG_AENGECAPP As String = GALRAVAN_sGetCfg("AppData", "AENGECAPP", PathCFGApplication)
        Dim CFG_AENGEPROJID = GALRAVAN_sGetCfg("AppData", "AENGEPROJID", PathCFGApplication)

        ' An installation folder "C:\App\" with AENGEPROJ "P1" and AENGECAPP "A1" gives
        ' "C:\App\P1\A1\Projeto.Cfg".
        Return_PathCfgProjectDraw = PathInstalation & _
                     CFG_AENGEPROJ & "\" & _
                     CFG_AENGECAPP & "\Projeto.Cfg"
    End Function
    ''' </function>
    ''' </page>


    ''' <page = 20 >
    ''' <function = Return_PathCfgDraw >
    Public Function Return_PathCfgDraw() As String
        Dim PathCFGApplication As String = Return_PathCFGApplication()
        Dim PathInstalation As String = Return_PathInstalation()
        Dim CFG_AENGEPROJ As String = GALRAVAN_sGetCfg("AppData", "AENGEPROJ", PathCFGApplication)
        Dim CFG_AENGEDWG As String = GALRAVAN_sGetCfg("AppData", "AENGEDWG", PathCFGApplication)
        Dim CFG_AENGECAPP As String = GALRAVAN_sGetCfg("AppData", "AENGECAPP", PathCFGApplication)
        Dim CFG_AENGEPROJID = GALRAVAN_sGetCfg("AppData", "AENGEPROJID", PathCFGApplication)

        ' With the same keys and AENGEDWG "D1", this gives "C:\App\P1\A1\D1.Cfg".
        Return_PathCfgDraw = PathInstalation & _
                     CFG_AENGEPROJ & "\" & _
                     CFG_AENGECAPP & "\" & _
                     CFG_AENGEDWG & ".Cfg"
    End Function
    ''' </function>
    ''' </page>

    ''' <page = 0-05>
    ''' <function = Return_GalravanCfg">
    Public Function Return_GalravanCfg(ByVal DesApplication) As String()
        ''' <description>
        ''' Retorna os parametros de configuração Galravan  
        ''' 
        ''' 
        ''' </description>
        ''' <comment>
        ''' <history> 
        ''' <version ="_1.00.00"></version> 
        ''' </comment>

        Dim PathArray(5) As String
        Dim PathCfg As String
        ' The settings file sits beside the executable and is named after DesApplication.
        Dim GALRAVAN_PathCFGApplication As String = Return_PathExe() & DesApplication & ".cfg"
        Dim CfgArray() As String
        Dim Proj As String
        Dim Path As String
        Dim ProjID As String
        Dim Data As String
        Dim Gerando As String
        Dim Aprov As String

        Try
            Proj = GALRAVAN_sGetCfg("GENERAL", "US1", GALRAVAN_PathCFGApplication)
            Path = GALRAVAN_sGetCfg("GENERAL", "US2", GALRAVAN_PathCFGApplication)
            ProjID = GALRAVAN_sGetCfg("GENERAL", "US3", GALRAVAN_PathCFGApplication)
            Data = GALRAVAN_sGetCfg("GENERAL", "US4", GALRAVAN_PathCFGApplication)
            Gerando = GALRAVAN_sGetCfg("GENERAL", "US5", GALRAVAN_PathCFGApplication)
            Aprov = GALRAVAN_sGetCfg("GENERAL", "US6", GALRAVAN_PathCFGApplication)

            'Arranje de Data
            CfgArray = Split(Data, "-")
            ' US4 must hold at least three dash-separated parts; fewer raise inside the Try, and
            ' the method returns Nothing. "5-3-2012" becomes "03052012": the first two parts are
            ' padded to two digits and swapped.
            If Len(CfgArray(0)) <= 1 Then CfgArray(0) = "0" & CfgArray(0)
            If Len(CfgArray(1)) <= 1 Then CfgArray(1) = "0" & CfgArray(1)
            Data = CfgArray(1) & CfgArray(0) & CfgArray(2)

            ' Callers read by position: 0 to 5 hold US1 to US6, with US4 reformatted.
            PathArray(0) = Proj
            PathArray(1) = Path
            PathArray(2) = ProjID
            PathArray(3) = Data
            PathArray(4) = Gerando
            PathArray(5) = Aprov

            Return_GalravanCfg = PathArray
        Catch ex As Exception
            MsgBox("Error occr RteGalravan - " & ex.Message, MsgBoxStyle.Information, "Error permission")
            Return_GalravanCfg = Nothing
        End Try
    End Function
    ''' </function>
    ''' </page>


    Public Function ValidateVersion_Application(ByVal NroSerie As String, ByVal CodInstalacao As String, ByVal CodAutorizacao As String, ByVal CodP As String) As Boolean
        ' After an error the function ends without setting its result, so it returns False.
        On Error GoTo ERRORLINE
        Dim Result As Boolean

        If LibraryValidation Is Nothing Then LibraryValidation = New LibraryValidation()
        With LibraryValidation
            Result = .ValidateCodeAutorization(CodInstalacao, CodAutorizacao, CodP)
        End With
        ValidateVersion_Application = Result

        ' Clearing the field means every call builds a new LibraryValidation.
        LibraryValidation = Nothing
        Exit Function
ERRORLINE:
        CreateErrorGalravan(Err(), "Erro ao validar as informaÃ§Ãµes da versÃ£o do software !", , "Galravan.Library.FrameworkInt", "Dratevio Brasil Ltda", "LibraryApplication", "FRMAUTORIZACAO001")
    End Function


    ''' <summary>
    ''' Function para descarga de Class mãe que introduz rotinas abstratas 
    ''' para objetivos funcionais do sistema.
    ''' </summary>
    ''' <remarks></remarks> 

    ''' <page = 3 >
    ''' <function = Class_Terminate>
    Private Sub Class_Terminate_Renamed()
        Dim spttd As Object = Nothing
        LibraryValidation = Nothing
    End Sub
    ''' </function>
    ''' </page>

End Class
