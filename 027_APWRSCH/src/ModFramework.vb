' Shared startup state and helpers for the application: a modal-start flag, a dialog result, one
' frmAgenda instance and two OleDb connections. Main creates the form once and shows it modal or
' modeless depending on the flag. Other helpers read and write INI-style configuration keys
' through the Windows profile-string API, bind a DataTable to a ComboBox with an optional blank
' first row, and open the help file from the install folder.
Imports System.Data.OleDb
Imports Galravan.Library.Component
Imports Galravan.Library.Log
Imports Galravan.Library.Db

Module ModFramework
#Region "Class"
    ' Variáveis Globais Class
    Friend gbFormInicial_Class As Boolean
    Friend giReturnDoModal_Class As Integer

    ' Declaração novo objeto form para o framework transferir para o programa.
    Public frm_Agenda As frmAgenda

    Public ConnGalravan As OleDbConnection
    Public ConnApwr As OleDbConnection
#End Region

    ' Parâmetros do projeto
    Private Declare Function LoadString Lib "user32" Alias "LoadStringA" (ByVal hInstance As Long, ByVal wID As Long, ByVal lpBuffer As String, ByVal nBufferMax As Long) As Long

    ' Constantes de identificação da aplicação e do owner
    Public Const mvar_NameApplication As String = "APWRSCH"
    Public Const mVar_NameOwner As String = "Dratevio"
    Private Const mVar_NameClass As String = "ModFramework"

    Public Function Galravan_SetCfg(ByVal sAppName As String, ByVal sKeyName As String, ByVal sSetting As String, ByVal sFileName As String) As Boolean
        Try

            'Set cfg key
            Dim PA As Integer = WritePrivateProfileString(sAppName, sKeyName, sSetting, sFileName)

            ' The profile API returns nonzero on success, so any nonzero result maps to True.
            If Not PA = 0 Then
                Return True
            Else
                Return False
            End If

        Catch ex As Exception
            ' Errors are not rethrown: the user sees a message and the caller gets False.
            MsgBox("Erro ao setar as informações do Cfg !", MsgBoxStyle.Information, "Galravan Error")
            Return False
        Finally

        End Try
    End Function

    ''' <summary>
    ''' No return type is declared, so the result is Object, but it always holds a String.
    ''' </summary>
    Public Function Galravan_GetCfg(ByVal sAppName As String, ByVal sKeyName As String, ByVal sFileName As String)
        Try
            'Get key of the cfg
            Dim sNull As String = ""
            ' The API writes into this 260-space buffer. It returns the count of characters
            ' copied, so only that prefix is kept.
            Dim sSetting As String = Space(260)
            Dim iAppLen As Integer = Len(sSetting)
            Dim iAppReturnValue As Integer = GetPrivateProfileString(sAppName, sKeyName, sNull, sSetting, iAppLen, sFileName)
            ' For example, a stored value "abc" returns 3 and yields "abc". A missing key falls
            ' back to the empty default, returns 0 and yields "".
            Return Mid(sSetting, 1, iAppReturnValue)

        Catch ex As Exception
            MsgBox("Erro ao consultar as informações cadastradas no Cf", MsgBoxStyle.Information, "Galravan Error")
            Return ""
        Finally

        End Try

    End Function

    Public Function GetAppInstall() As String
        ' Guarantees a trailing backslash, so "C:\App" becomes "C:\App\" while "C:\App\" is left
        ' as is.
        If Right(My.Application.Info.DirectoryPath, 1) = "\" Then
            GetAppInstall = My.Application.Info.DirectoryPath
        Else
            GetAppInstall = My.Application.Info.DirectoryPath & "\"
        End If
    End Function

    Public Sub Main()
        ' Cria uma nova instância do objeto
        If frm_Agenda Is Nothing Then
            frm_Agenda = New frmAgenda
        End If

        ' When the flag is True, ShowDialog blocks until the form closes. Otherwise Show returns
        ' at once.
        If gbFormInicial_Class = True Then
            frm_Agenda.ShowDialog()
        Else
            frm_Agenda.Show()
        End If

    End Sub

#Region "GALRAVAN PROCEDURES"
    ''
    ''*********************************************************************************************************************************************************************
    '' Function Name : SetData_ComboBox
    '' Objective     : Fill a combobox 
    ''*********************************************************************************************************************************************************************
    Public Function SetData_ComboBox(ByVal Cbo As System.Windows.Forms.ComboBox, ByRef DataSource As Object, ByVal ColumnView As String, ByVal ColumnData As String, Optional ByVal CreateRowEmpty As Boolean = True, Optional ByVal IsNumericField As Boolean = True) As Object
        Try

            ' The blank row needs DataSource to be a DataTable with at least two columns. Column 0
            ' gets 0 or "" according to IsNumericField, and column 1 gets DBNull.
            If CreateRowEmpty = True Then
                Dim rowNew As DataRow = CType(DataSource, DataTable).NewRow()

                If IsNumericField = True Then
                    rowNew(0) = 0
                    rowNew(1) = DBNull.Value
                Else
                    rowNew(0) = ""
                    rowNew(1) = DBNull.Value
                End If

                ' Inserting at index 0 makes the blank row the combo's first item. The caller's
                ' table itself gains this row.
                CType(DataSource, DataTable).Rows.InsertAt(rowNew, 0)
            End If

            With Cbo
                .DataSource = DataSource
                .DisplayMember = ColumnView
                .ValueMember = ColumnData
            End With

            ' Success returns True and failure returns Nothing, so callers should test the result
            ' for Nothing rather than False.
            Return True

        Catch ex As Exception
            Dim liberror As LibraryError = New LibraryError()
            ' The failure is logged through the library with this application, owner and module
            ' names.
            liberror.CreateErrorGalravan(ex, "Erro ao povoar os dados do combo. Verifique a fonte de dados !", False, mvar_NameApplication, mVar_NameOwner, mVar_NameClass, "COMTHO001", False, "", "suporte@empresa.example", False)
            liberror = Nothing

            Return Nothing
        End Try
    End Function

    ''
    ''*********************************************************************************************************************************************************************
    '' Function Name : CallHelp
    ''*********************************************************************************************************************************************************************
    Public Function CallHelp()
        Dim SPath As String = GetAppInstall() & "apwr.chm"

        ' checa se o arquivo de help existe
        If My.Computer.FileSystem.FileExists(SPath) = True Then
            Help.ShowHelp(Nothing, SPath)
        End If

        CallHelp = Nothing
    End Function

#End Region
End Module
