' Resets the application, project and drawing configuration files to a template while keeping
' their current values for a fixed set of keys (command RecarregarConfig), looks up the current
' project's client and opens the client form for it (command Acompanhamento), and gives a new
' time-stamped folder to ExtractThumbnails (GenerateBlockBmp). Every routine builds its file paths
' by appending My.Settings names to Component_Library.GetAppInstall(). The reset relies on the
' shared fields mVar_NameProjTactual and mVar_NameDgwTactual to find the project and drawing
' files, and it must read every value before the template copies overwrite those files. Both
' commands log only Autodesk.AutoCAD.Runtime.Exception through LibraryError.CreateErrorGalravan,
' and GenerateBlockBmp has no handler of its own.
Imports System.IO
Imports Autodesk.AutoCAD.ApplicationServices
Imports Autodesk.AutoCAD.DatabaseServices
Imports Autodesk.AutoCAD.EditorInput
Imports Galravan.Library.LibraryError
Imports Autodesk.AutoCAD.Runtime
Imports Autodesk.AutoCAD.Colors


Partial Public Class LibraryVBA
    '' TRATAMENTO DE ERROS GERADOS POR ESTA CLASSE

#Region "CONFIGURAÇÕES INICIAIS DO DRAVIRA"
    ''' <summary>
    ''' Works in three stages. First it takes a snapshot of the same 13 section/key values from
    ''' three files. Then it copies the template FileCFG_Model over all three files. Last, it writes
    ''' each non-empty snapshot value back into the file it came from. The result is that every
    ''' other key in those files returns to the template value and these 13 keep their old values.
    ''' If the template is missing from the install folder, nothing is copied or written, no message
    ''' appears, and the snapshot is discarded.
    ''' </summary>
    <CommandMethod("RecarregarConfig")>
    Public Sub ValidateCFGFile()
        ' Only Autodesk.AutoCAD.Runtime.Exception is caught here. An exception of another type,
        ' such as a System.IO exception from CopyFile, leaves the command. If it is thrown after
        ' the first copy, the files copied so far already hold the template and have not had their
        ' values written back.
        Try
            '' RESTAURAR FILES

            Dim mVar_DirectoryFolder As String
            ' The application-wide file at the install root. The first read block reads from it,
            ' and the third CopyFile below replaces it with the template.
            Dim mVar_FileCFG As String
            ' The project's own copy of File_ProjectCfg inside the project folder. The snapshot
            ' and write-back for the project use this file.
            Dim mVar_FileCFG_Tactual As String
            ' The per-drawing file, named after the drawing with a .cfg extension, inside the same
            ' project folder.
            Dim mVar_FileCFG_Projeto As String
            Dim mVar_FolderProjeto As String

            '' DADOS PARA RESTAURAR O ARQUIVO DE SISTEMA - MODELO NORMAL
            Dim mVar_PePadrao As Object
            ' The values in this group are read from mVar_FileCFG before it is overwritten. Each
            ' is declared As Object, so the value from Galravan_GetCfg is kept as returned and
            ' becomes text only when ToString runs in the restore checks.
            Dim mVar_Concessionaria As Object
            Dim mVar_Selo As Object
            Dim mVar_UnidadeMedida As Object
            Dim mVar_Escala As Object
            Dim mVar_AreaTrabalho As Object
            Dim mVar_Tubo_Diam As Object
            Dim mVar_Dimensionamento_Concessionaria As Object
            Dim mVar_Dimensionamento_Disjuntor As Object
            Dim mVar_Dimensionamento_ConduPadrao As Object
            Dim mVar_Dimensionamento_SistemaPadrao As Object
            Dim mVar_Dimensionamento_TensaoPadrao As Object

            ' The key is spelled in mixed case, unlike the others. The read and the write both use
            ' "ConsultaDR", so any change to the spelling must be made in both places, or the
            ' value will be read from one key and written to another.
            Dim mVar_Dimensionamento_ConsultaDR As Object
            'add campo Seção minima para projeto de CA
            Dim mVar_Dimensionamento_SecaoMinima As Object

            '' DADOS PARA RESTAURAR O ARQUIVO DE SISTEMA - PROJETO CORRENTE
            Dim mVar_PePadraoTT As Object
            ' The same 13 keys as the group above, but read from mVar_FileCFG_Tactual. They are
            ' restored only into that project file.
            Dim mVar_ConcessionariaTT As Object
            Dim mVar_SeloTT As Object
            Dim mVar_UnidadeMedidaTT As Object
            Dim mVar_EscalaTT As Object
            Dim mVar_AreaTrabalhoTT As Object
            Dim mVar_Tubo_DiamTT As Object
            Dim mVar_Dimensionamento_ConcessionariaTT As Object
            Dim mVar_Dimensionamento_DisjuntorTT As Object
            Dim mVar_Dimensionamento_ConduPadraoTT As Object
            Dim mVar_Dimensionamento_SistemaPadraoTT As Object
            Dim mVar_Dimensionamento_TensaoPadraoTT As Object

            Dim mVar_Dimensionamento_ConsultaDRTT As Object
            'add campo Seção minima para projeto de CA
            Dim mVar_Dimensionamento_SecaoMinimaTT As Object

            '' DADOS PARA RESTAURAR O ARQUIVO DE SISTEMA - DESENHO CORRENTE
            Dim mVar_PePadraoDT As Object
            ' The same 13 keys again, this time read from mVar_FileCFG_Projeto, the file for the
            ' open drawing.
            Dim mVar_ConcessionariaDT As Object
            Dim mVar_SeloDT As Object
            Dim mVar_UnidadeMedidaDT As Object
            Dim mVar_EscalaDT As Object
            Dim mVar_AreaTrabalhoDT As Object
            Dim mVar_Tubo_DiamDT As Object
            Dim mVar_Dimensionamento_ConcessionariaDT As Object
            Dim mVar_Dimensionamento_DisjuntorDT As Object
            Dim mVar_Dimensionamento_ConduPadraoDT As Object
            Dim mVar_Dimensionamento_SistemaPadraoDT As Object
            Dim mVar_Dimensionamento_TensaoPadraoDT As Object

            Dim mVar_Dimensionamento_ConsultaDRDT As Object
            'add campo Seção minima para projeto de CA
            Dim mVar_Dimensionamento_SecaoMinimaDT As Object

            '' LOCALIZANDO DIRETÓRIO
            mVar_DirectoryFolder = Component_Library.GetAppInstall()

            '' LOCALIZANDO ARQUIVO DE CONFIG MODELO
            mVar_FileCFG = Component_Library.GetAppInstall() &
                My.Settings.File_ProjectCfg

            '' SE ESTA FOR A PRIMEIRA EXECUÇÃO PARA BUSCA DO NOME O CORRENTE
            If (mVar_NameProjTactual = "") Then _
                mVar_NameProjTactual = Galravan_GetCfg("AppData",
                    "AENGEPROJ",
                     mVar_DirectoryFolder _
                    & My.Settings.File_Dratevio)

            ' Like the project name above, the drawing name is looked up in
            ' File_Dratevio only while it is still empty. Neither name is a local of
            ' this method, so a value set here stays for later calls and is not read
            ' again.
            If (mVar_NameDgwTactual = "") Then _
                mVar_NameDgwTactual = Galravan_GetCfg("AppData",
                    "AENGEDWG",
                     mVar_DirectoryFolder _
                    & My.Settings.File_Dratevio)

            '' LOCALIZANDO ARQUIVO DE CONFIG DO PROJETO CORRENTE
            mVar_FileCFG_Tactual = Component_Library.GetAppInstall() &
                mVar_NameProjTactual &
                "\" & My.Settings.File_ProjectCfg

            '' LOCALIZANDO ARQUIVO DE CONFIG DO PROJETO ABERTO NO MOMENTO
            mVar_FileCFG_Projeto = Component_Library.GetAppInstall() &
                mVar_NameProjTactual &
                "\" & mVar_NameDgwTactual & ".cfg"

            '' LENDO O ARQUIVO DE CONFIGURAÇÃO DA APLICAÇÃO
            mVar_PePadrao = Galravan_GetCfg("GENERAL",
                "PEDIREITO",
                mVar_FileCFG)
            ' The three read blocks and the three write blocks all use the same 13 section/key
            ' pairs. A new key needs a variable, a read and a guarded write in each group. If any
            ' of these is missing, that key goes back to the template value in the file where it
            ' was left out.
            mVar_Concessionaria = Galravan_GetCfg("GENERAL",
                "CONCESSIONARIA",
                mVar_FileCFG)
            ' SELO, UNIDADE_MEDIDA, ESCALA and AREA_TRABALHO are read from the DRAWING section.
            ' Writing them back under a different section would leave the template value in place.
            mVar_Selo = Galravan_GetCfg("DRAWING",
                "SELO",
                mVar_FileCFG)
            mVar_UnidadeMedida = Galravan_GetCfg("DRAWING",
                "UNIDADE_MEDIDA",
                mVar_FileCFG)
            mVar_Escala = Galravan_GetCfg("DRAWING",
                "ESCALA",
                mVar_FileCFG)
            mVar_AreaTrabalho = Galravan_GetCfg("DRAWING",
                "AREA_TRABALHO",
                mVar_FileCFG)
            mVar_Tubo_Diam = Galravan_GetCfg("TUBULACOES",
                "DIAMETRO",
                 mVar_FileCFG)
            ''--------------------------------
            '' DIMENSIONAMENTO DE INSTALAÇÕES
            mVar_Dimensionamento_Concessionaria = Galravan_GetCfg("DIMENSIONAMENTO",
                "CONCESSIONARIA",
                mVar_FileCFG)
            mVar_Dimensionamento_Disjuntor = Galravan_GetCfg("DIMENSIONAMENTO",
                "DISJUNTOR",
                mVar_FileCFG)
            mVar_Dimensionamento_ConduPadrao = Galravan_GetCfg("DIMENSIONAMENTO",
                "CONDUTOR_PADRAO",
                mVar_FileCFG)
            mVar_Dimensionamento_SistemaPadrao = Galravan_GetCfg("DIMENSIONAMENTO",
                "SISTEMA",
                mVar_FileCFG)
            mVar_Dimensionamento_TensaoPadrao = Galravan_GetCfg("DIMENSIONAMENTO",
                "TENSAO",
                mVar_FileCFG)

            ' This read completes the snapshot of the application file. No copy has run yet, so
            ' these are the values from before the reset.
            mVar_Dimensionamento_ConsultaDR = Galravan_GetCfg("DIMENSIONAMENTO",
                "ConsultaDR",
                mVar_FileCFG)

            'add campo Seção minima para projeto de CA
            mVar_Dimensionamento_SecaoMinima = Galravan_GetCfg("DIMENSIONAMENTO",
                "SECAO_MINIMA",
                mVar_FileCFG)
            '' ----------------------------------------------------------------
            '' ----------------------------------------------------------------

            '' LENDO O ARQUIVO DE CONFIGURAÇÃO DO PROJETO CORRENTE
            mVar_PePadraoTT = Galravan_GetCfg("GENERAL",
                "PEDIREITO",
                mVar_FileCFG_Tactual)
            ' These reads must finish before the CopyFile calls below. Each copy replaces the file
            ' being read here, so a read moved after the copies would return the template value
            ' and write it back unchanged.
            mVar_ConcessionariaTT = Galravan_GetCfg("GENERAL",
                "CONCESSIONARIA",
                mVar_FileCFG_Tactual)
            mVar_SeloTT = Galravan_GetCfg("DRAWING",
                "SELO",
                mVar_FileCFG_Tactual)
            mVar_UnidadeMedidaTT = Galravan_GetCfg("DRAWING",
                "UNIDADE_MEDIDA",
                mVar_FileCFG_Tactual)
            mVar_EscalaTT = Galravan_GetCfg("DRAWING",
                "ESCALA",
                mVar_FileCFG_Tactual)
            mVar_AreaTrabalhoTT = Galravan_GetCfg("DRAWING",
                "AREA_TRABALHO",
                mVar_FileCFG_Tactual)
            mVar_Tubo_DiamTT = Galravan_GetCfg("TUBULACOES",
                "DIAMETRO",
                 mVar_FileCFG_Tactual)
            '' DIMENSIONAMENTO DE INSTALAÇÕES
            mVar_Dimensionamento_ConcessionariaTT = Galravan_GetCfg("DIMENSIONAMENTO",
                "CONCESSIONARIA",
                mVar_FileCFG_Tactual)
            mVar_Dimensionamento_DisjuntorTT = Galravan_GetCfg("DIMENSIONAMENTO",
                "DISJUNTOR",
                mVar_FileCFG_Tactual)
            mVar_Dimensionamento_ConduPadraoTT = Galravan_GetCfg("DIMENSIONAMENTO",
                "CONDUTOR_PADRAO",
                mVar_FileCFG_Tactual)
            mVar_Dimensionamento_SistemaPadraoTT = Galravan_GetCfg("DIMENSIONAMENTO",
                "SISTEMA",
                mVar_FileCFG_Tactual)
            mVar_Dimensionamento_TensaoPadraoTT = Galravan_GetCfg("DIMENSIONAMENTO",
                "TENSAO",
                mVar_FileCFG_Tactual)

            ' Reads ConsultaDR with the same mixed-case spelling as the model group, this time
            ' from the project file.
            mVar_Dimensionamento_ConsultaDRTT = Galravan_GetCfg("DIMENSIONAMENTO",
                "ConsultaDR",
                mVar_FileCFG_Tactual)

            'add campo Seção minima para projeto de CA
            mVar_Dimensionamento_SecaoMinimaTT = Galravan_GetCfg("DIMENSIONAMENTO",
                "SECAO_MINIMA",
                mVar_FileCFG_Tactual)
            '' ----------------------------------------------------------------
            '' ----------------------------------------------------------------

            '' LENDO O ARQUIVO DE CONFIGURAÇÃO DO PROJETO QUE ESTÁ ABERTO
            mVar_PePadraoDT = Galravan_GetCfg("GENERAL",
                "PEDIREITO",
                mVar_FileCFG_Projeto)
            ' If the drawing name is still empty, mVar_FileCFG_Projeto ends in "\.cfg" inside the
            ' project folder. The same path is the destination of the second CopyFile, so the read
            ' and the copy still use one file.
            mVar_ConcessionariaDT = Galravan_GetCfg("GENERAL",
                "CONCESSIONARIA",
                mVar_FileCFG_Projeto)
            mVar_SeloDT = Galravan_GetCfg("DRAWING",
                "SELO",
                mVar_FileCFG_Projeto)
            mVar_UnidadeMedidaDT = Galravan_GetCfg("DRAWING",
                "UNIDADE_MEDIDA",
                mVar_FileCFG_Projeto)
            mVar_EscalaDT = Galravan_GetCfg("DRAWING",
                "ESCALA",
                mVar_FileCFG_Projeto)
            mVar_AreaTrabalhoDT = Galravan_GetCfg("DRAWING",
                "AREA_TRABALHO",
                mVar_FileCFG_Projeto)
            mVar_Tubo_DiamDT = Galravan_GetCfg("TUBULACOES",
                "DIAMETRO",
                 mVar_FileCFG_Projeto)
            '' DIMENSIONAMENTO DE INSTALAÇÕES
            mVar_Dimensionamento_ConcessionariaDT = Galravan_GetCfg("DIMENSIONAMENTO",
                "CONCESSIONARIA",
                mVar_FileCFG_Projeto)
            mVar_Dimensionamento_DisjuntorDT = Galravan_GetCfg("DIMENSIONAMENTO",
                "DISJUNTOR",
                mVar_FileCFG_Projeto)
            mVar_Dimensionamento_ConduPadraoDT = Galravan_GetCfg("DIMENSIONAMENTO",
                "CONDUTOR_PADRAO",
                mVar_FileCFG_Projeto)
            mVar_Dimensionamento_SistemaPadraoDT = Galravan_GetCfg("DIMENSIONAMENTO",
                "SISTEMA",
                mVar_FileCFG_Projeto)
            mVar_Dimensionamento_TensaoPadraoDT = Galravan_GetCfg("DIMENSIONAMENTO",
                "TENSAO",
                mVar_FileCFG_Projeto)

            ' This is the last read. Every value the command will restore is now held in memory.
            mVar_Dimensionamento_ConsultaDRDT = Galravan_GetCfg("DIMENSIONAMENTO",
                "ConsultaDR",
                mVar_FileCFG_Projeto)

            'add campo Seção minima para projeto de CA
            mVar_Dimensionamento_SecaoMinimaDT = Galravan_GetCfg("DIMENSIONAMENTO",
                "SECAO_MINIMA",
                mVar_FileCFG_Projeto)
            '' ----------------------------------------------------------------

            '' MODIFICAÇÃO DO ARQUIVO DO PROJETO CUJO NOME NÃO É CONSTANTE
            With My.Computer.FileSystem
                '' VERIFICAÇÃO DA PRESENÇA DO ARQUIVO
                If .FileExists(mVar_DirectoryFolder &
                    My.Settings.FileCFG_Model) Then

                    '' MODIFICAÇÃO DO DIRETÓRIO
                    mVar_FolderProjeto = mVar_DirectoryFolder _
                            & mVar_NameProjTactual & "\"

                    '' COPIANDO O ARQUIVO PARA RESTAURAÇÃO
                    .CopyFile(mVar_DirectoryFolder & My.Settings.FileCFG_Model,
                              mVar_DirectoryFolder & mVar_NameProjTactual & "\" & My.Settings.File_ProjectCfg,
                              True)

                    ' The copy destinations are built again by concatenation and are not taken
                    ' from mVar_FileCFG_Tactual and mVar_FileCFG_Projeto. They match those strings
                    ' only while GetAppInstall returns the same value on each call, so a change to
                    ' the path layout must be made in both places. The overwrite flag True
                    ' replaces a file that already exists.
                    .CopyFile(mVar_DirectoryFolder & My.Settings.FileCFG_Model,
                              mVar_DirectoryFolder & mVar_NameProjTactual & "\" & mVar_NameDgwTactual & ".cfg",
                              True)

                    ' This copy replaces the application file mVar_FileCFG itself. The values
                    ' taken from it in the first read block are the only thing that keeps its 13
                    ' keys from returning to the template.
                    .CopyFile(mVar_DirectoryFolder & My.Settings.FileCFG_Model,
                              mVar_DirectoryFolder & My.Settings.File_ProjectCfg,
                              True)

                    '' RESTAURANDO OS PARÂMETROS INICIAIS
                    '' ----------------------------------------------
                    '' CONFIGURAÇÕES DO ARQUIVO DE SISTEMA MODELO
                    If Not (mVar_PePadrao.ToString = "") Then _
                   Galravan_SetCfg("GENERAL",
                       "PEDIREITO",
                       mVar_PePadrao,
                       mVar_FileCFG)

                    ' A value is written back only if its text is not empty. For example, if
                    ' CONCESSIONARIA was read as "", the call is skipped and the key keeps
                    ' whatever the template holds. The check calls ToString on the stored Object,
                    ' so it needs Galravan_GetCfg to have returned something other than Nothing.
                    If Not (mVar_Concessionaria.ToString = "") Then _
                        Galravan_SetCfg("GENERAL",
                            "CONCESSIONARIA",
                            mVar_Concessionaria,
                            mVar_FileCFG)

                    ' Each guarded write targets the same file the value was read from. The model
                    ' group writes only to mVar_FileCFG.
                    If Not (mVar_Selo.ToString = "") Then _
                        Galravan_SetCfg("DRAWING",
                            "SELO",
                            mVar_Selo,
                            mVar_FileCFG)

                    If Not (mVar_UnidadeMedida.ToString = "") Then _
                        Galravan_SetCfg("DRAWING",
                            "UNIDADE_MEDIDA",
                            mVar_UnidadeMedida,
                            mVar_FileCFG)

                    If Not (mVar_Escala.ToString = "") Then _
                        Galravan_SetCfg("DRAWING",
                            "ESCALA",
                            mVar_Escala,
                            mVar_FileCFG)

                    If Not (mVar_AreaTrabalho.ToString = "") Then _
                        Galravan_SetCfg("DRAWING",
                            "AREA_TRABALHO",
                            mVar_AreaTrabalho,
                            mVar_FileCFG)

                    ' DIAMETRO is written back under TUBULACOES, the same section it was read from
                    ' in this group.
                    If Not (mVar_Tubo_Diam.ToString = "") Then _
                        Galravan_SetCfg("TUBULACOES",
                            "DIAMETRO",
                            mVar_Tubo_Diam,
                            mVar_FileCFG)
                    ''--------------------------------------------------
                    '' DIMENSIONAMENTO DE INSTALAÇÕES
                    If Not (mVar_Dimensionamento_Concessionaria.ToString = "") Then _
                        Galravan_SetCfg("DIMENSIONAMENTO",
                            "CONCESSIONARIA",
                            mVar_Dimensionamento_Concessionaria,
                            mVar_FileCFG)

                    If Not (mVar_Dimensionamento_Disjuntor.ToString = "") Then _
                        Galravan_SetCfg("DIMENSIONAMENTO",
                            "DISJUNTOR",
                            mVar_Dimensionamento_Disjuntor,
                            mVar_FileCFG)

                    If Not (mVar_Dimensionamento_ConduPadrao.ToString = "") Then _
                        Galravan_SetCfg("DIMENSIONAMENTO",
                            "CONDUTOR_PADRAO",
                            mVar_Dimensionamento_ConduPadrao,
                            mVar_FileCFG)

                    If Not (mVar_Dimensionamento_SistemaPadrao.ToString = "") Then _
                         Galravan_SetCfg("DIMENSIONAMENTO",
                            "SISTEMA",
                            mVar_Dimensionamento_SistemaPadrao,
                            mVar_FileCFG)

                    If Not (mVar_Dimensionamento_TensaoPadrao.ToString = "") Then _
                         Galravan_SetCfg("DIMENSIONAMENTO",
                            "TENSAO",
                            mVar_Dimensionamento_TensaoPadrao,
                            mVar_FileCFG)

                    ' Uses the mixed-case key name, which matches the read above.
                    If Not (mVar_Dimensionamento_ConsultaDR.ToString = "") Then _
                         Galravan_SetCfg("DIMENSIONAMENTO",
                            "ConsultaDR",
                            mVar_Dimensionamento_ConsultaDR,
                            mVar_FileCFG)

                    'add campo Seção minima para projeto de CA
                    If Not (mVar_Dimensionamento_SecaoMinima.ToString = "") Then _
                         Galravan_SetCfg("DIMENSIONAMENTO",
                            "SECAO_MINIMA",
                            mVar_Dimensionamento_SecaoMinima,
                            mVar_FileCFG)
                    ''--------------------------------------------------
                    '' ----------------------------------------------------------------

                    '' CONFIGURAÇÕES DO ARQUIVO DE SISTEMA TACTUAL
                    If Not (mVar_PePadraoTT.ToString = "") Then _
                       Galravan_SetCfg("GENERAL",
                           "PEDIREITO",
                           mVar_PePadraoTT,
                           mVar_FileCFG_Tactual)

                    ' Values do not pass between files. The project file gets its own earlier
                    ' CONCESSIONARIA back, not the application file's value, so the three files
                    ' can still differ after the reset.
                    If Not (mVar_ConcessionariaTT.ToString = "") Then _
                        Galravan_SetCfg("GENERAL",
                            "CONCESSIONARIA",
                            mVar_ConcessionariaTT,
                            mVar_FileCFG_Tactual)

                    If Not (mVar_SeloTT.ToString = "") Then _
                        Galravan_SetCfg("DRAWING",
                            "SELO",
                            mVar_SeloTT,
                            mVar_FileCFG_Tactual)

                    If Not (mVar_UnidadeMedidaTT.ToString = "") Then _
                        Galravan_SetCfg("DRAWING",
                            "UNIDADE_MEDIDA",
                            mVar_UnidadeMedidaTT,
                            mVar_FileCFG_Tactual)

                    If Not (mVar_EscalaTT.ToString = "") Then _
                        Galravan_SetCfg("DRAWING",
                            "ESCALA",
                            mVar_EscalaTT,
                            mVar_FileCFG_Tactual)

                    If Not (mVar_AreaTrabalhoTT.ToString = "") Then _
                        Galravan_SetCfg("DRAWING",
                            "AREA_TRABALHO",
                            mVar_AreaTrabalhoTT,
                            mVar_FileCFG_Tactual)

                    ' Restores the project file's pipe-diameter value only if the project had one;
                    ' otherwise the template's entry stays.
                    If Not (mVar_Tubo_DiamTT.ToString = "") Then _
                        Galravan_SetCfg("TUBULACOES",
                            "DIAMETRO",
                            mVar_Tubo_DiamTT,
                            mVar_FileCFG_Tactual)
                    ''-----------------------------
                    '' DIMENSIONAMENTO DE INSTALAÇÕES
                    If Not (mVar_Dimensionamento_ConcessionariaTT.ToString = "") Then _
                        Galravan_SetCfg("DIMENSIONAMENTO",
                            "CONCESSIONARIA",
                            mVar_Dimensionamento_ConcessionariaTT,
                            mVar_FileCFG_Tactual)

                    If Not (mVar_Dimensionamento_DisjuntorTT.ToString = "") Then _
                        Galravan_SetCfg("DIMENSIONAMENTO",
                            "DISJUNTOR",
                            mVar_Dimensionamento_DisjuntorTT,
                            mVar_FileCFG_Tactual)

                    If Not (mVar_Dimensionamento_ConduPadraoTT.ToString = "") Then _
                        Galravan_SetCfg("DIMENSIONAMENTO",
                            "CONDUTOR_PADRAO",
                            mVar_Dimensionamento_ConduPadraoTT,
                            mVar_FileCFG_Tactual)

                    If Not (mVar_Dimensionamento_SistemaPadraoTT.ToString = "") Then _
                         Galravan_SetCfg("DIMENSIONAMENTO",
                            "SISTEMA",
                            mVar_Dimensionamento_SistemaPadraoTT,
                            mVar_FileCFG_Tactual)

                    If Not (mVar_Dimensionamento_TensaoPadraoTT.ToString = "") Then _
                         Galravan_SetCfg("DIMENSIONAMENTO",
                            "TENSAO",
                            mVar_Dimensionamento_TensaoPadraoTT,
                            mVar_FileCFG_Tactual)

                    ' Uses the mixed-case key name, matching the project read, and writes it only
                    ' into the project file.
                    If Not (mVar_Dimensionamento_ConsultaDRTT.ToString = "") Then _
                         Galravan_SetCfg("DIMENSIONAMENTO",
                            "ConsultaDR",
                            mVar_Dimensionamento_ConsultaDRTT,
                            mVar_FileCFG_Tactual)

                    'add campo Seção minima para projeto de CA
                    If Not (mVar_Dimensionamento_SecaoMinimaTT.ToString = "") Then _
                         Galravan_SetCfg("DIMENSIONAMENTO",
                            "SECAO_MINIMA",
                            mVar_Dimensionamento_SecaoMinimaTT,
                            mVar_FileCFG_Tactual)
                    ''-----------------------------

                    '' CONFIGURAÇÕES DO ARQUIVO DE SISTEMA DESENHO CORRENTE
                    If Not (mVar_PePadraoDT.ToString = "") Then _
                       Galravan_SetCfg("GENERAL",
                           "PEDIREITO",
                           mVar_PePadraoDT,
                           mVar_FileCFG_Projeto)

                    ' The drawing group writes only into mVar_FileCFG_Projeto, using the values
                    ' read from that file before the second copy replaced it.
                    If Not (mVar_ConcessionariaDT.ToString = "") Then _
                        Galravan_SetCfg("GENERAL",
                            "CONCESSIONARIA",
                            mVar_ConcessionariaDT,
                            mVar_FileCFG_Projeto)

                    If Not (mVar_SeloDT.ToString = "") Then _
                        Galravan_SetCfg("DRAWING",
                            "SELO",
                            mVar_SeloDT,
                            mVar_FileCFG_Projeto)

                    If Not (mVar_UnidadeMedidaDT.ToString = "") Then _
                        Galravan_SetCfg("DRAWING",
                            "UNIDADE_MEDIDA",
                            mVar_UnidadeMedidaDT,
                            mVar_FileCFG_Projeto)

                    If Not (mVar_EscalaDT.ToString = "") Then _
                        Galravan_SetCfg("DRAWING",
                            "ESCALA",
                            mVar_EscalaDT,
                            mVar_FileCFG_Projeto)

                    If Not (mVar_AreaTrabalhoDT.ToString = "") Then _
                        Galravan_SetCfg("DRAWING",
                            "AREA_TRABALHO",
                            mVar_AreaTrabalhoDT,
                            mVar_FileCFG_Projeto)

                    ' As in the other groups, an empty drawing value leaves the template's
                    ' DIAMETRO in the drawing file.
                    If Not (mVar_Tubo_DiamDT.ToString = "") Then _
                        Galravan_SetCfg("TUBULACOES",
                            "DIAMETRO",
                            mVar_Tubo_DiamDT,
                            mVar_FileCFG_Projeto)
                    ''-----------------------------
                    '' DIMENSIONAMENTO DE INSTALAÇÕES
                    If Not (mVar_Dimensionamento_ConcessionariaDT.ToString = "") Then _
                        Galravan_SetCfg("DIMENSIONAMENTO",
                            "CONCESSIONARIA",
                            mVar_Dimensionamento_ConcessionariaDT,
                            mVar_FileCFG_Projeto)

                    If Not (mVar_Dimensionamento_DisjuntorDT.ToString = "") Then _
                        Galravan_SetCfg("DIMENSIONAMENTO",
                            "DISJUNTOR",
                            mVar_Dimensionamento_DisjuntorDT,
                            mVar_FileCFG_Projeto)

                    If Not (mVar_Dimensionamento_ConduPadraoDT.ToString = "") Then _
                        Galravan_SetCfg("DIMENSIONAMENTO",
                            "CONDUTOR_PADRAO",
                            mVar_Dimensionamento_ConduPadraoDT,
                            mVar_FileCFG_Projeto)

                    If Not (mVar_Dimensionamento_SistemaPadraoDT.ToString = "") Then _
                         Galravan_SetCfg("DIMENSIONAMENTO",
                            "SISTEMA",
                            mVar_Dimensionamento_SistemaPadraoDT,
                            mVar_FileCFG_Projeto)

                    If Not (mVar_Dimensionamento_TensaoPadraoDT.ToString = "") Then _
                         Galravan_SetCfg("DIMENSIONAMENTO",
                            "TENSAO",
                            mVar_Dimensionamento_TensaoPadraoDT,
                            mVar_FileCFG_Projeto)

                    ' Uses the mixed-case key name, matching the drawing read.
                    If Not (mVar_Dimensionamento_ConsultaDRDT.ToString = "") Then _
                         Galravan_SetCfg("DIMENSIONAMENTO",
                            "ConsultaDR",
                            mVar_Dimensionamento_ConsultaDRDT,
                            mVar_FileCFG_Projeto)

                    'add campo Seção minima para projeto de CA
                    If Not (mVar_Dimensionamento_SecaoMinimaDT.ToString = "") Then _
                         Galravan_SetCfg("DIMENSIONAMENTO",
                            "SECAO_MINIMA",
                            mVar_Dimensionamento_SecaoMinimaDT,
                            mVar_FileCFG_Projeto)
                    ' ----------------------------------------------------------------

                    MsgBox("Configurações restauradas com sucesso. Em alguns casos, será necessário confirmar novamente os parâmetros de escala de seu projeto corrente, para isto vá ao menu Autopower --> Configurações --> Configurar. Em caso de dúvidas entre em contato com nosso departamento de suporte técnico!",
                           vbInformation + vbOKOnly,
                           "Configurações")
                End If
            End With

        Catch ex As Autodesk.AutoCAD.Runtime.Exception
            ' Records the AutoCAD exception and a message that ends with ex.Message, together with
            ' the shared mVar_NameApplication, mVar_NameOwner and mVar_NameClass fields and the
            ' code LibraryVBA0029. The method then returns without rethrowing.
            LibraryError.CreateErrorGalravan(ex,
                                          "Ocorrência de restrição ao recarregar as configurações da aplicação - " & ex.Message,
                                          False,
                                          mVar_NameApplication,
                                          mVar_NameOwner,
                                          mVar_NameClass,
                                          "LibraryVBA0029",
                                          False,
                                          "",
                                          "suporte@empresa.example",
                                          Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Command that finds the client of the current project and opens frm_Client for that client in
    ''' "acomp" mode. It waits for the form to close and then releases it.
    ''' </summary>
    <CommandMethod("Acompanhamento")>
    Public Sub Acompanhamento()
        ' Only Autodesk.AutoCAD.Runtime.Exception is handled. An exception of another type from
        ' the data layer or the form leaves the command, and the shared frm_Client keeps the form,
        ' as the comment near ShowDialog notes.
        Try
            '' ABERTURA DO FORMULÁRIO DO MÓDULO 
            ''-----------------------------------------------------------
            Dim mVar_IdCliente As Integer = 1
            ' The business object holds the query parameter in .ID and gives the column key
            ' ._ID_CLIENTE used to read the result.
            Dim mVar_SQL As New JalriRa.GalravanDesBLL
            ' The empty table is only a placeholder. The query result replaces it below.
            Dim mVar_DAttClient As New DataTable

            ' The block inside With frm_Client changes the implicit target, so members written
            ' with a dot there refer to the form, not to mVar_SQL.
            With mVar_SQL
                '' CARREGAMENTO DE VALOR DAS VARIÁVEIS - GTO
                .ID = Component_Library.Id_Tactual
                ' .ID must be set before the query runs. With zero rows, mVar_IdCliente keeps its
                ' starting value of 1, so the form opens for client 1. With several rows, only the
                ' first row is used. The cell is converted implicitly to Integer, so a DBNull in
                ' that column would raise InvalidCastException, which the catch below does not
                ' handle.
                mVar_DAttClient = mVar_SQL.S_sp_GalravanDes_IDProj

                '' LEITURA DO CLIENTE
                If (mVar_DAttClient.Rows.Count > 0) Then _
                    mVar_IdCliente = mVar_DAttClient.Rows(0)(._ID_CLIENTE)

                '' SEÇÃO DEDICADA EXCLUSIVAMENTE AO FORMULÁRIO LOCADO NA MODULE GLOBAL
                ''----------------------------------------------------------------
                '' DECLARAÇÃO DO OBJETO INTERNO 
                If (frm_Client Is Nothing) Then frm_Client = New frmClient

                '' COM O OBJETO COLOCADO O MESMO É USADO EM TODAS AS CHAMADAS
                '' NECESSÁRIAS DENTRO DA ROTINA CONFORME O FLUXO NECESSÁRIO
                With frm_Client
                    '' ATRIBUIÇÃO DO FLAG PARA ALTERAÇÕES
                    .Id_Cliente = mVar_IdCliente
                    ' ShowDialog blocks until the form closes, so frm_Client is cleared only
                    ' after that. It is disposed and set to Nothing, so the next call
                    ' builds a new form. A form left set by an earlier call that ended in an
                    ' exception is reused as it is.
                    .Id_Formatacao = "acomp"
                    '' CHAMADA E EXECUÇÃO LINEAR DA TELA
                    .ShowDialog()
                End With

                '' SE FOR NECESSÁRIO ZERAR O OBJETO, PODE-SE ADD. A ROTINA
                '' DE DISPOSE, POREM ISTO DeStRoI O OBJETO ANTES CRIADO
                frm_Client.Dispose()
                frm_Client = Nothing
            End With

        Catch ex As Autodesk.AutoCAD.Runtime.Exception

            '' LOG DE INFORMAÇÕES - COM RETORNO DE ERRO
            LibraryError.CreateErrorGalravan(ex,
                                          "Restrição ao carregar os dados de acompanhamento e procedimentos do projeto - " & ex.Message,
                                          False,
                                          mVar_NameApplication,
                                          mVar_NameOwner,
                                          mVar_NameClass,
                                          "LibraryVBA0028",
                                          False,
                                          "",
                                          "suporte@empresa.example",
                                          Nothing)
            Exit Sub
        End Try
    End Sub

#End Region

#Region "FUNÇÕES AUXILIARES DO FRAMEWORK"

    ''' <summary>
    ''' Creates a new folder under Folder_IconBlock and empties it on request. It then passes the
    ''' folder to ExtractThumbnails inside one transaction on the active drawing, writes the value
    ''' that call returns to the command line, and returns the folder path. The return type is
    ''' Object, but the value is always the String path.
    ''' </summary>
    Public Function GenerateBlockBmp(ClearFolder As Boolean) As Object
        ' GET ACAD EDITOR - ALERT AS SUBMODULES
        Dim acEd As Editor = Core.Application.DocumentManager.MdiActiveDocument.Editor

        '' CRIAÇÃO DA PASTA COM RASTREADOR DA SESSÃO ATUAL
        Dim scBmPath As String = Component_Library.GetAppInstall() & My.Settings.Folder_IconBlock & "\" &
            Now.Day.ToString() &
            Now.Month.ToString() &
            Now.Year &
            Now.Hour &
            Now.Minute &
            Now.Millisecond

        ' The editor above and this database both come from MdiActiveDocument, so a drawing must
        ' be open and active. With none, the function fails at its first line, before any folder
        ' is created.
        Dim dbCurrent As Database = Core.Application.DocumentManager.MdiActiveDocument.Database
        ' Opened ForRead inside the transaction below, and usable only until the Using block ends.
        Dim acBlkTbl As BlockTable
        ' Holds the value ExtractThumbnails returns. The message prints it as {0}.
        Dim imOk As Integer

        ' The last part of scBmPath joins day, month, year, hour, minute and millisecond with no
        ' separators, no zero padding and no seconds. Different moments can therefore give the
        ' same name: day "1" with month "12" and day "11" with month "2" both start with "112".
        ' When the name already exists, CreateDirectory is skipped and ClearFolder decides whether
        ' the old files stay.
        With My.Computer.FileSystem
            '' CRIA PASTA DE DOWNLOAD SE AINDA NÃO EXISTIR
            If Not .DirectoryExists(Component_Library.GetAppInstall() & My.Settings.Folder_IconBlock) Then _
                .CreateDirectory(Component_Library.GetAppInstall() & My.Settings.Folder_IconBlock)

            '' CRIA PASTA DE DOWNLOAD SE AINDA NÃO EXISTIR
            If Not .DirectoryExists(scBmPath) Then _
                .CreateDirectory(scBmPath)

            '' CRIA VARREDURA DE ARQUIVOS PARA 
            If ClearFolder Then
                ' GetFiles lists only the folder's top level, so subfolders are not touched. A
                ' newly created folder has no files, so clearing only matters when the time-stamp
                ' name matches a folder left by an earlier call.
                For Each bmFile As Object In .GetFiles(scBmPath)
                    .DeleteFile(bmFile)
                Next
            End If
        End With

        '' START ACAD TRANSACTION
        Using acTrans As Transaction = dbCurrent.TransactionManager.StartTransaction()

            '' GET BLOCK TABLE 
            acBlkTbl = acTrans.GetObject(dbCurrent.BlockTableId, OpenMode.ForRead)

            ' Must run inside the Using block, because acTrans and acBlkTbl stop being valid once
            ' it ends. The Commit that follows keeps any changes made through acTrans, and
            ' disposing the transaction without Commit would abort them.
            imOk = ExtractThumbnails(scBmPath, acTrans, acBlkTbl)

            ' END TRANSACTION
            acTrans.Commit()
        End Using

        ' RETORNA VALOR DE STATUS
        acEd.WriteMessage(vbLf &
                          "{0} pré-visualização das imagens criadas com sucesso... ""{1}"".",
            imOk,
            scBmPath)

        ' RETURN ORK VALUE
        Return scBmPath
    End Function
#End Region
End Class
