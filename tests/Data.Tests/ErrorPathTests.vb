
''' <summary>
''' What the forms rely on when a table is empty or the database cannot be opened: first codes,
''' empty answers, and Nothing or 0 instead of an exception.
''' </summary>
Public Class ErrorPathTests

    <Fact>
    Public Sub EmptyTables_StartCodesAtOneAndLookupsComeBackEmpty()
        Reset("APOWER", "AELECOMP")
        Reset("GALRAVAN_", "GALRAVANDEF", "GALRAVANDES")
        Assert.Equal("000001", New AeleCompBLL().S_sp_AeleComp_NextCodComp())
        Dim Cli As New GalravanCliBLL
        Cli.ID = 99
        Assert.Equal("", Cli.S_sp_GalravanCli_NomeCliente())
        Dim Sist As New ApwrFotoV_SistBLL
        Sist.ID_SIST = 99
        Assert.Empty(Rows(Sist.S_sp_APWRFOTOV_SIST()))
    End Sub

    <Fact>
    Public Sub MissingDatabase_QueriesGiveNothingAndSavesGiveZero()
        ' The connections the data layer keeps open are closed and the database taken away, as
        ' when the program starts without it.
        Dim ModDal As Type = GetType(LantaLia.AeleBaseDAL).Assembly.GetType("LantaLia.ModFrameWorkDAL")
        For Each Name As String In {"ConnApower", "ConnApower_"}
            Dim Conn As OleDbConnection = ModDal.GetField(Name).GetValue(Nothing)
            If Conn IsNot Nothing Then Conn.Close()
        Next
        Dim Db As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "APower.mdb")
        File.Move(Db, Db & ".aside")
        Try
            Assert.Null(New AeleBaseBLL().S_sp_AeleBase())
            Dim Equip As New ApwrFotoV_EquipBLL
            Equip.ID_EQUIP = 0 : Equip.DES_EQUIP = "Geladeira"
            Assert.Equal(0, CInt(Equip.IU_sp_APWRFOTOV_EQUIP()))
        Finally
            File.Move(Db & ".aside", Db)
            ' The data classes open both connections again for the tests that follow.
            Dim Reopened As Object() = {New LantaLia.AeleClasDAL, New LantaLia.ApwrPropDAL}
        End Try
    End Sub

End Class
