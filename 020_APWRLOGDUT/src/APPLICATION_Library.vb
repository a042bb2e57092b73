
''' <summary>
''' Holds the shared state for the conduit form: the project id, the OleDb connection and two
''' DataTables. Main_Renamed resets both tables and shows frmEletroDuto modally. Initialize is the
''' routine that reads the project id from DrateVio.cfg and opens Conn, since Main_Renamed does
''' neither. Trata_Keypress filters keystrokes by setting KeyChar to Chr(0), which discards the
''' character.
''' </summary>
Module APPLICATION_Library

    Public IDProj As Double
    Public Conn As OleDbConnection
    Public RsEletroDuto As New DataTable ' ATELELETRODUTO
    Public TabDados As New DataTable     ' ATELDADOS
    Public frm_EletroDuto As frmEletroDuto

    Sub Main_Renamed()
        On Error GoTo L_Err

        ' Fresh tables on every call, so data from an earlier run never reaches the new form.
        RsEletroDuto = New DataTable
        TabDados = New DataTable

        frm_EletroDuto = New frmEletroDuto
        frm_EletroDuto.ShowDialog()
        frm_EletroDuto = Nothing

        Exit Sub
L_Err:
        Call GALRAVAN_ShowError(Err, "4000", True)
    End Sub

    ''' <summary>
    ''' Inicializa as variáveis das conexões ao banco de dados: o projeto aberto (DrateVio.cfg) e a
    ''' conexão APOWER.
    ''' </summary>
    Public Function Initialize() As Boolean
        On Error GoTo L_Err

        ' Val yields 0 for a missing or non-numeric AENGEPROJID value.
        IDProj = Val(Galravan_GetCfg("AppData", "AENGEPROJID", GetAppInstall() & "DrateVio.cfg"))

        Dim oConn As New LibraryConnection
        oConn.TypeDb = APWR_Library.gsArquivoBD_P
        Conn = oConn.Galravan_OpenConnectionDB
        oConn = Nothing

        ' On the normal path the function returns here, so the handler below runs only after an
        ' error and returns False.
        Return Not Conn Is Nothing
L_Err:
        Call GALRAVAN_ShowError(Err, "4005", False)
        Return False
    End Function

    Public Function Trata_Keypress(ByVal e As KeyPressEventArgs, _
                                   Optional ByVal EhMoeda As Boolean = False, _
                                   Optional ByVal PermitePonto As Boolean = True, _
                                   Optional ByVal PermiteVirgula As Boolean = True, _
                                   Optional ByRef PermiteTracoBarra As Boolean = True, _
                                   Optional ByVal EhCPF As Boolean = False, _
                                   Optional ByVal PermiteEnter As Boolean = False) As Boolean
        ' One key code, compared by hash code, bypasses every filter below.
        If Not e.KeyChar.GetHashCode.Equals(524296) Then
            If Not PermiteEnter Then
                If e.KeyChar.GetHashCode.Equals(851981) Then
                    e.KeyChar = Chr(0)
                End If
            End If
            If Not PermitePonto Then
                If e.KeyChar = "." Then
                    e.KeyChar = Chr(0)
                End If
            End If
            ' An apostrophe is always discarded, whatever the flags.
            If e.KeyChar = "'" Then
                e.KeyChar = Chr(0)
            End If
            If Not PermiteTracoBarra Then
                If e.KeyChar = "-" Or e.KeyChar = "/" Or e.KeyChar = "\" Or e.KeyChar = "_" Then
                    e.KeyChar = Chr(0)
                End If
            End If
            If Not PermiteVirgula Then
                If e.KeyChar = "," Then
                    e.KeyChar = Chr(0)
                End If
            End If
            ' Currency mode keeps only digits, '.' and ','. Any character already cleared by an
            ' earlier check stays Chr(0). For example, 'a' becomes Chr(0).
            If EhMoeda = True Then
                If Not (e.KeyChar = "." Or e.KeyChar = "," Or IsNumeric(e.KeyChar)) Then
                    e.KeyChar = Chr(0)
                End If
            End If
        End If
        ' The result is always True; filtering is done only through e.KeyChar.
        Return True
    End Function

End Module
