''' <summary>
''' Entry routine: reads the current application from DrateVio.cfg into gsCapp, then shows the
''' viewer as a modal dialog.
''' </summary>
Module Application_Library

    Public Const FLAGS As Boolean = &H1 Or &H2
    Public Const HWND_TOPMOST As Short = -1
    Public Const HWND_NOTOPMOST As Short = -2
    Public Const SWP_NOMOVE As Short = &H2
    Public Const SWP_NOSIZE As Short = &H1

    ''' <summary>
    ''' Filled from AENGECAPP in Main_Renamed before the viewer is created.
    ''' </summary>
    Public gsCapp As String
    Public IdTactual As String
    Public CirSoma As String
    Public sDBPathName As String
    Public frm_View As frmView
    Public gsXXX_Class As String

    Public Conn As System.Data.OleDb.OleDbConnection

    Public Sub Main_Renamed()
        On Error GoTo Erro_Sub


        Dim sInstallationDirectory As String
        Dim sExtra As String
        Dim sSection As String
        Dim sField As String

        sInstallationDirectory = APWR_Library.APWR_sGetInstallationDirectory

        sSection = "AppData"
        sField = "AENGECAPP"
        sExtra = sInstallationDirectory & "DrateVio.cfg"
        gsCapp = GALRAVAN_Library.GALRAVAN_sGetCfg(sSection, sField, sExtra)

        ' Set before frmView is constructed, so the form already sees the "SOMA" value.
        CirSoma = "SOMA"

        frm_View = New frmView
        ' ShowDialog blocks until the viewer closes, and the global reference is cleared
        ' afterwards.
        frm_View.ShowDialog()
        frm_View = Nothing
        Exit Sub
Erro_Sub:
        GALRAVAN_Library.GALRAVAN_ShowError(Err(), "3159", True)

    End Sub

End Module
