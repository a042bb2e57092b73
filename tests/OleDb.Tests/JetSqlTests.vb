
''' <summary>
''' The code's own Jet statements, sent through OleDbCommand/OleDbDataAdapter as the parts send them, on
''' copies of the databases that the build makes from the shipped schema.
''' </summary>
Public Class JetSqlTests
    Implements IDisposable

    ''' <summary>
    ''' xUnit builds a new instance for each test, so each test gets its own GUID-named folder and
    ''' fresh copies of the databases.
    ''' </summary>
    Private ReadOnly Folder As String = Path.Combine(Path.GetTempPath(), "oledbtests" & Guid.NewGuid().ToString("N"))
    Private ReadOnly Conn As OleDbConnection
    Private ReadOnly ConnGalravan As OleDbConnection

    Public Sub New()
        Directory.CreateDirectory(Folder)
        For Each Name As String In {"APower.mdb", "GalraVan.mdb"}
            ' The two databases shipped beside the test assembly are copied, and the tests change
            ' only these copies.
            File.Copy(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, Name), Path.Combine(Folder, Name))
        Next
        ' As the code builds it: Windows separators, another letter case, provider and password.
        Conn = New OleDbConnection("Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" & Folder & "\APOWER.MDB;Jet OLEDB:Database Password=x")
        ConnGalravan = New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & Folder & "\galravan.mdb")
        Conn.Open()
        ConnGalravan.Open()
        ' The program's databases may hold rows of other runs: the tests start from the empty tables.
        For Each C As OleDbConnection In {Conn, ConnGalravan}
            ' The user tables are listed from sqlite_master, skipping internal ones whose names
            ' begin with sqlite. Each table is then emptied, with its name in brackets so names
            ' that are keywords or hold spaces still work.
            Dim Tables As DataTable = Fill(New OleDbDataAdapter("SELECT name FROM sqlite_master WHERE type = 'table' AND name NOT LIKE 'sqlite%'", C))
            For Each T As DataRow In Tables.Rows
                Exec(C, "DELETE FROM [" & T("name").ToString() & "]")
            Next
        Next
        ' Counters start again too, as in the database the build makes (a new plan is CODPLANO 1).
        Exec(Conn, "DELETE FROM sqlite_sequence")
        ' The table is dropped so that CreateTableWithAutoIncrement can create it. IF EXISTS keeps
        ' the drop from failing when the copy lacks the table.
        Exec(Conn, "DROP TABLE IF EXISTS APWRSPDA_HASTE")
    End Sub

    ''' <summary>
    ''' Both connections are disposed before the folder is deleted recursively, so the copied files
    ''' are no longer held open.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        Conn.Dispose()
        ConnGalravan.Dispose()
        Directory.Delete(Folder, True)
    End Sub

    ''' <summary>
    ''' OleDb binds parameters by position, so each value fills the next "?" in order. The affected
    ''' row count is returned for tests to assert how many rows changed.
    ''' </summary>
    Private Function Exec(ByVal C As OleDbConnection, ByVal Sql As String, ParamArray Values() As Object) As Integer
        Using Cmd As New OleDbCommand(Sql, C)
            For Each V As Object In Values
                Cmd.Parameters.AddWithValue("?", V)
            Next
            Return Cmd.ExecuteNonQuery()
        End Using
    End Function

    Private Function Fill(ByVal Da As OleDbDataAdapter) As DataTable
        Dim Dt As New DataTable
        Da.Fill(Dt)
        Return Dt
    End Function

    <Fact>
    Public Sub DeleteStarWithIsNull_RemovesOnlyTheDevicesWithoutCode()
        ' frmDR.SaveDelete stores devices positionally; frmDR.ButtonsFillLists then clears those left without a code.
        Dim Insert As String = "Insert Into AeleDp Values (?, ?, ?, ?, ?, ?, ?)"
        ' With no column list, the values follow AeleDp's column order. The three rows are one
        ' device coded DP1, one with a null code and one with an empty code.
        Exec(Conn, Insert, "DP1", 220, 10, 3, 1.5, 0.5, DBNull.Value)
        Exec(Conn, Insert, DBNull.Value, 220, 16, 3, 1.5, 0.5, DBNull.Value)
        Exec(Conn, Insert, "", 380, 20, 3, 1.5, 0.5, 1)

        ' isnull(DPCOD) catches the null code and DPCOD = '' catches the empty one, so 2 of the 3
        ' rows go. DP1 fails both tests and stays.
        Assert.Equal(2, Exec(Conn, "DELETE * FROM AELEDP WHERE isnull(DPCOD) or DPCOD = ''"))

        Dim Left As DataTable = Fill(New OleDbDataAdapter("Select * From AeleDp", Conn))
        Assert.Equal("DP1", Left.Rows.Cast(Of DataRow).Single()("DPCOD"))
        ' DPIN is 10 for the kept row, which confirms the survivor is the DP1 insert and not the
        ' row with 16.
        Assert.Equal(10.0, CDbl(Left.Rows(0)("DPIN")))
    End Sub

    <Fact>
    Public Sub DateLiteralsAndBooleans_FilterAndCloseTheAgendaTasks()
        ' frmAgenda: a task written with date texts, another with #date# literals, one closed with True,
        ' then listed by date and state.
        Exec(Conn, "Insert Into TTarefas (Id, IdTarefa, Data, Hora, Assunto, Descricao, Concluida) Values (7, 1, '12/14/26',  '09:30:00', ?, ?, False)", "Vistoria", "Quadro geral")
        ' The #...# literals are read month first: 01/20/2027 is 20 January, and #14:00# goes into
        ' a text Hora column.
        Exec(Conn, "Insert Into TTarefas (Id, IdTarefa, Data, Hora, Assunto, Descricao, Concluida) Values (7, 2, #01/20/2027#, #14:00#, ?, ?, False)", "Entrega", "Memorial")
        ' Task 2 moves to 21 January 2027 at 15:00 while Concluida stays False, so it remains
        ' open.
        Exec(Conn, "Update TTarefas Set Data = #01/21/27#, Hora = #15:00:00#, Assunto = ?, Descricao = ?, Concluida = False Where IdTarefa = 2", "Entrega", "Memorial")
        ' The completion date is formatted with the invariant culture, giving #12/15/2026#
        ' whatever the machine's culture. Exactly one row, task 1, is closed.
        Assert.Equal(1, Exec(Conn, "Update TTarefas Set Concluida = True, DataConclusao = #" & New Date(2026, 12, 15).ToString("MM/dd/yyyy", Globalization.CultureInfo.InvariantCulture) & "# Where IdTarefa = 1"))

        ' The BETWEEN range covers December 2026 only. Task 1, written as the text '12/14/26',
        ' falls inside it, and task 2, on 21 January 2027, does not.
        Dim Dia As DataTable = Fill(New OleDbDataAdapter("SELECT TTAREFAS.ID, TTAREFAS.IDTAREFA, TTAREFAS.Data, TTAREFAS.Hora, TTAREFAS.Assunto, TTAREFAS.Descricao, TTAREFAS.Concluida, TTAREFAS.DataConclusao FROM TTAREFAS WHERE Data BETWEEN #12/01/2026# AND #12/31/2026#", Conn))
        Dim Row As DataRow = Dia.Rows.Cast(Of DataRow).Single()
        Assert.Equal("Vistoria", Row("Assunto"))
        Assert.Equal(New Date(2026, 12, 14), CDate(Row("Data")))
        Assert.Equal(New TimeSpan(9, 30, 0), CDate(Row("Hora")).TimeOfDay)
        Assert.Equal(New Date(2026, 12, 15), CDate(Row("DataConclusao")))
        Assert.True(CBool(Row("Concluida")))

        ' Task 1 was set True above, so Concluida = FALSE leaves only task 2.
        Dim Abertas As DataTable = Fill(New OleDbDataAdapter("SELECT TTAREFAS.IDTAREFA, TTAREFAS.Data, TTAREFAS.Hora FROM TTAREFAS WHERE Concluida = FALSE", Conn))
        Assert.Equal(New Date(2027, 1, 21), CDate(Abertas.Rows.Cast(Of DataRow).Single()("Data")))
        ' Hora is text: the edited task's time reads back as the form splits it (hour:minute:second).
        Assert.Equal("15:00:00", Abertas.Rows(0)("Hora"))
        ' Task 1's time, written as plain text, reads back unchanged.
        Assert.Equal("09:30:00", Row("Hora"))
    End Sub

    <Fact>
    Public Sub DrawingSavedWithNow_IsFoundAndRenamedThroughTheAengeName()
        ' frmGerProjetos stores the drawing under GalravanDes; frmRenomear finds and renames it under AENGEDES.
        Exec(ConnGalravan, "INSERT INTO GalravanDes (PrjNome, PrjTipo, PrjDwg, PrjDwgNome, DtCad, Id) VALUES (?,'APWR',?, ?, NOW, ?)", "Aurora", "C:\P\AURORA\PLANTA.DWG", "PLANTA", 3)

        ' The row was written through GalravanDes but is read through AENGEDES. The parameters
        ' "planta" and "AURORA" differ in case from the stored "PLANTA" and "Aurora", so the
        ' single match requires a case-insensitive comparison.
        Dim Comm As New OleDbDataAdapter("SELECT * FROM AENGEDES WHERE PRJDWGNOME = ? AND PrjNome = ?", ConnGalravan)
        ' The @ names are ignored and values bind by position, so they must be added in the order
        ' of the ? marks.
        Comm.SelectCommand.Parameters.AddWithValue("@PRJDWGNOME", "planta")
        Comm.SelectCommand.Parameters.AddWithValue("@PrjNome", "AURORA")
        Dim Found As DataRow = Fill(Comm).Rows.Cast(Of DataRow).Single()
        ' NOW stored the time of the insert, so only its date part is compared with today.
        Assert.Equal(Date.Today, CDate(Found("DTCAD")).Date)

        ' The update goes through AENGEDES, and the next line reads GALRAVANDES by Id 3, so both
        ' names must reach the same row.
        Assert.Equal(1, Exec(ConnGalravan, "UPDATE AENGEDES SET PRJDWGNOME = ?, PRJDWG = ? WHERE PrjDwgNome = ? AND PrjNome = ?", "CORTE", "C:\P\AURORA\CORTE.DWG", "PLANTA", "Aurora"))
        Assert.Equal("C:\P\AURORA\CORTE.DWG", New OleDbCommand("SELECT PRJDWG FROM GALRAVANDES WHERE ID = 3", ConnGalravan).ExecuteScalar())
        Assert.Equal(1, Exec(ConnGalravan, "DELETE * FROM AENGEDES WHERE PrjNome = ?", "Aurora"))
        ' CLng converts the scalar, so the comparison with 0L does not depend on the integer type
        ' the provider returns.
        Assert.Equal(0L, CLng(New OleDbCommand("SELECT COUNT(*) FROM GALRAVANDES", ConnGalravan).ExecuteScalar()))
    End Sub

    <Fact>
    Public Sub AmpersandAndTextPlus_JoinTextsButPlusStillAddsNumbers()
        ' frmZonas joins the structure's name with &; frmPot joins the descriptions with + ''.
        Exec(Conn, "Insert Into APWRSPDA_ESTRUT (ID, ID_ESTRUT, DES_ESTRUT) Values (?, ?, ?)", 5, 1, "Bloco A")
        Exec(Conn, "Insert Into APWRSPDA_ZONA (ID_ESTRUT, ID_ZONA, DES_ZONA) Values (?, ?, ?)", 1, 1, "Z1")
        ' In Jet, & joins texts: 'Estrut: ' and 'Bloco A' give 'Estrut: Bloco A'. The FROM list
        ' with the WHERE clause pairs each zone with its structure.
        Dim Dt As DataTable = Fill(New OleDbDataAdapter("SELECT ('Estrut: ' & APWRSPDA_ESTRUT.DES_ESTRUT) AS DES_ESTRUT, APWRSPDA_ZONA.* FROM APWRSPDA_ZONA, APWRSPDA_ESTRUT WHERE APWRSPDA_ZONA.ID_ESTRUT = APWRSPDA_ESTRUT.ID_ESTRUT", Conn))
        Assert.Equal("Estrut: Bloco A", Dt.Rows(0)("DES_ESTRUT"))

        ' DESC_ILU begins with a space, so joining 'Tomada', '' and ' 2P+T' with + gives 'Tomada
        ' 2P+T'.
        Exec(Conn, "INSERT INTO AELEPOT (ID, QUANT,QDC,DESC_OBJ,POT,DESC_ILU,CLASSOBJ) VALUES (7,1,?,?, 100, ?, ?)", "QD1", "Tomada", " 2P+T", "0001")
        Dim Pot As DataRow = Fill(New OleDbDataAdapter("SELECT Quant, (Desc_Obj + '' + Desc_Ilu) AS Desc_Obj, Pot, (Pot * Quant) AS Total, Circ, ClassObj, Qdc, Id, Desc_Ilu FROM AelePot WHERE ID = 7 ORDER BY DESC_OBJ ASC", Conn)).Rows(0)
        Assert.Equal("Tomada 2P+T", Pot("Desc_Obj"))
        ' POT is 100 and QUANT is 1, so + over two numbers adds them to 101 instead of joining
        ' them into 1001.
        Assert.Equal(101.0, CDbl(New OleDbCommand("SELECT Pot + Quant FROM AelePot WHERE ID = 7", Conn).ExecuteScalar()))
    End Sub

    <Fact>
    Public Sub NumberIntoATextColumn_IsStoredAndComparedAsJetWritesIt()
        ' 016 frmLayers saves the colour as Val(...); 010 frmDPS keys its devices by a Double code.
        Exec(Conn, "Insert Into AELELAY (CODLAY, LAYNOME, LAYLTYPE, LAYCOR) Values ('1', 'ELE-TOMADA', 'CONTINUOUS', '7')")
        ' Val("04") gives the Double 4, which is bound into the text column LAYCOR and must read
        ' back as "4" with no decimal part.
        Exec(Conn, "Update AELELAY Set LAYLTYPE = ?, LAYCOR = ? where LAYNOME = ?", "DASHED", Val("0" & "4"), "ELE-TOMADA")
        Assert.Equal("4", New OleDbCommand("Select LAYCOR From AELELAY", Conn).ExecuteScalar())

        ' The Double 712.0 goes into CodDr, which reads back as the text "712". The delete binds
        ' 712.0 again and must still match that row.
        Exec(Conn, "Insert Into AeleDPDps Values (?, ?, ?, ?, ?, ?, 0)", 712.0, "DPS 275V", 0.5, 1.5, 20.0, 40.0)
        Assert.Equal("712", New OleDbCommand("Select CodDr From AeleDpDps", Conn).ExecuteScalar())
        Assert.Equal(1, Exec(Conn, "Delete * From AeleDpDps Where CodDr = ?", 712.0))
    End Sub

    <Fact>
    Public Sub TableNameAlone_FillsTheAdapterWithTheTableRows()
        ' frmInicial (021) fills the work table by its name alone.
        Exec(Conn, "Insert Into TDefApwrAELEPCON (CODELE, SECAO) Values (?, ?)", "000007", 2.5)
        ' An adapter given only a table name must return the table's rows, here the single row
        ' inserted above.
        Dim Dt As DataTable = Fill(New OleDbDataAdapter("TDefApwrAELEPCON", Conn))
        Assert.Equal("000007", Dt.Rows.Cast(Of DataRow).Single()("CODELE"))
    End Sub

    <Fact>
    Public Sub CreateTableWithAutoIncrement_NumbersTheGroundingRows()
        ' frmAterramentoSpda creates its table when the database lacks it, with Jet's column types.
        Exec(Conn, "CREATE TABLE APWRSPDA_HASTE (NUM_HASTE INT, NUM_25 SINGLE, NUM_3 SINGLE, NUM_4 SINGLE, NUM_5 SINGLE, NUM_TOTAL SINGLE, FIELD1 CHAR, FIELD2 CHAR)")
        Exec(Conn, "Insert Into APWRSPDA_HASTE Values (2, 0.564 , 0.555 , 0.543 , 0.535 ,0,'','')")
        ' A new AUTOINCREMENT column numbers rows from 1, so 'Malha' gets 1 and 'Anel' gets 2.
        Exec(Conn, "CREATE TABLE T_AUTO (ID_ATERRAMENTO AUTOINCREMENT, ID INT, DES_ATERRAMENTO CHAR)")
        Exec(Conn, "Insert Into T_AUTO (ID, DES_ATERRAMENTO) Values (?, ?)", 4, "Malha")
        Exec(Conn, "Insert Into T_AUTO (ID, DES_ATERRAMENTO) Values (?, ?)", 4, "Anel")
        Dim Dt As DataTable = Fill(New OleDbDataAdapter("Select * From T_AUTO Where DES_ATERRAMENTO = 'Anel'", Conn))
        Assert.Equal(2L, CLng(Dt.Rows(0)("ID_ATERRAMENTO")))
        ' NUM_3 is SINGLE, so 0.555 may not read back as exactly that Double. The comparison is
        ' therefore made to 3 decimal places.
        Assert.Equal(0.555, CDbl(New OleDbCommand("Select NUM_3 From APWRSPDA_HASTE Where NUM_HASTE = 2", Conn).ExecuteScalar()), 3)
    End Sub

    <Fact>
    Public Sub CommandBuilder_InsertsANewPlanAndSavesItsEdit()
        ' frmDadosGeral (023): FillSchema, a new row, OleDbCommandBuilder and Update; then the same to edit.
        For Each Nome As String In {"Plano 1", "Plano 1 revisto"}
            Dim RsT As New OleDbDataAdapter("Select * from APARGERAL WHERE CODPLANO = ?", Conn)
            ' The first pass selects CODPLANO 0, finds nothing and builds a new row. The second
            ' pass selects CODPLANO 1, the number the reset counter gives the first plan, and
            ' edits that row.
            RsT.SelectCommand.Parameters.AddWithValue("?", If(Nome = "Plano 1", 0, 1))
            Dim lDatSet As New DataSet("GALRAVAN")
            ' FillSchema loads the key and column types before Fill. The command builder needs the
            ' key to generate an UPDATE that finds the row.
            RsT.FillSchema(lDatSet, SchemaType.Source, "APARGERAL")
            RsT.Fill(lDatSet, "APARGERAL")
            Dim lDt As DataTable = lDatSet.Tables("APARGERAL")
            Dim oRwD As DataRow = If(lDt.Rows.Count = 0, lDt.NewRow, lDt.Rows(0))
            oRwD.Item("ID") = 9
            oRwD.Item("NOMEPLANO") = Nome
            ' "12,5" becomes "12.5" before it goes into COMP, and it reads back below as 12.5.
            oRwD.Item("COMP") = "12,5".Replace(",", ".")
            ' A NewRow stays Detached until it is added, while an existing row is only modified.
            ' Update therefore inserts on the first pass and updates on the second.
            If oRwD.RowState = DataRowState.Detached Then lDt.Rows.Add(oRwD)
            ' Building the command builder over the adapter makes it supply the INSERT and UPDATE
            ' commands when Update runs.
            Dim RStmp As New OleDbCommandBuilder(RsT)
            Assert.Equal(1, RsT.Update(lDatSet, "APARGERAL"))
        Next
        Dim Dt As DataTable = Fill(New OleDbDataAdapter("Select * from APARGERAL", Conn))
        ' A single row is left, so the second pass edited the row the first pass inserted instead
        ' of adding another.
        Assert.Equal("Plano 1 revisto", Dt.Rows.Cast(Of DataRow).Single()("NOMEPLANO"))
        Assert.Equal(12.5, CDbl(Dt.Rows(0)("COMP")))
    End Sub

    <Fact>
    Public Sub Rollback_KeepsTheUtilityRangesAsTheyWere()
        ' frmConcessionaria rewrites the ranges of a utility inside a transaction and rolls back on error.
        Exec(Conn, "Insert Into AeleCebr Values ('001', 'Copel', 'N')")
        Dim Trans As OleDbTransaction = Conn.BeginTransaction()
        ' The command is given the transaction, because OleDb refuses to run a command on a
        ' connection with a pending transaction unless the command is enlisted in it.
        Using Cmd As New OleDbCommand("Update AeleCebr Set CebDesc = ? Where CodCons = '001'", Conn, Trans)
            Cmd.Parameters.AddWithValue("?", "Celesc")
            Assert.Equal(1, Cmd.ExecuteNonQuery())
        End Using
        Trans.Rollback()
        ' After the rollback, a command outside any transaction reads the description that was
        ' inserted before the transaction began.
        Assert.Equal("Copel", New OleDbCommand("Select CebDesc From AeleCebr Where CodCons = '001'", Conn).ExecuteScalar())
    End Sub

    <Fact>
    Public Sub MissingValuesAndMissingFile_FailAsJetDoes()
        ' The statement has two ? marks but gets only one value. The test expects executing it to
        ' throw InvalidOperationException.
        Using Cmd As New OleDbCommand("Update AeleCebr Set CebDesc = ? Where CodCons = ?", Conn)
            Cmd.Parameters.AddWithValue("?", "Copel")
            Assert.Throws(Of InvalidOperationException)(Sub() Cmd.ExecuteNonQuery())
        End Using
        ' Opening a database file that does not exist must fail and must not create the file, as
        ' the next check confirms.
        Dim Missing As New OleDbConnection("Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" & Folder & "\AHid.mdb")
        Assert.ThrowsAny(Of Exception)(Sub() Missing.Open())
        Assert.False(File.Exists(Path.Combine(Folder, "AHid.mdb")))
    End Sub

End Class
