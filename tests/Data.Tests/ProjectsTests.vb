
''' <summary>
''' Clients, projects, drawings, follow-up and users of the GALRAVAN database, through the business
''' layer as the client, profile and project manager forms use it.
''' </summary>
Public Class ProjectsTests

    ''' <summary>
    ''' Empties the project tables and writes project 20, with one drawing, for the client given and
    ''' owned by user 1. Exec binds the values in order, because OleDb "?" parameters are
    ''' positional.
    ''' </summary>
    Private Sub SeedProject(ByVal IdCliente As Integer)
        Reset("GALRAVAN_", "GALRAVANDEF", "GALRAVANDES")
        Exec("GALRAVAN_", "Insert Into GALRAVANDEF (PRJTIPO, PRJNOME, ID, VERSION, CLOSED, ID_CLIENTE, ID_USER) Values (?, ?, ?, ?, ?, ?, ?)",
             "ELE", "Edifício Aurora", 20, "1", "N", IdCliente, 1)
        Exec("GALRAVAN_", "Insert Into GALRAVANDES (PRJNOME, PRJTIPO, PRJDWG, PRJDWGNOME, DTCAD, ID) Values (?, ?, ?, ?, ?, ?)",
             "Edifício Aurora", "ELE", "PLANTA.DWG", "Planta baixa", "2026-12-01", 20)
    End Sub

    <Fact>
    Public Sub Cli_InsertsReadsUpdatesNamesAndDeactivatesAClient()
        Reset("GALRAVAN_", "GALRAVANCLI")
        Dim Cli As New GalravanCliBLL
        ' IDT_ATIVO is saved blank, and the read-back expects "T", so a blank flag is stored as
        ' active.
        Cli.ID_CLIENTE = 0 : Cli.DES_NOME = "Construtora Sol" : Cli.DES_CIDADE = "Curitiba" : Cli.IDT_ATIVO = ""
        Dim IdCliente As Integer = Cli.IU_sp_GalravanCli()
        Assert.Equal(1, IdCliente)
        Cli.ID_CLIENTE = IdCliente : Cli.DES_FANTASIA = "Sol"
        ' With the id set, the save updates the row and returns the same id.
        Assert.Equal(IdCliente, CInt(Cli.IU_sp_GalravanCli()))
        Dim Row As DataRow = Rows(Cli.S_sp_GalravanCli_IdCliente()).Single()
        Assert.Equal("Construtora Sol", Row("DES_NOME"))
        Assert.Equal("Sol", Row("DES_FANTASIA"))
        Assert.Equal("T", Row("IDT_ATIVO"))

        SeedProject(IdCliente)
        ' ID names the seeded project 20. NomeCliente returns the name of that project's client as
        ' a plain value, not a table.
        Cli.ID = 20
        Assert.Equal("Construtora Sol", Cli.S_sp_GalravanCli_NomeCliente())

        ' The delete only deactivates the client: the listing filtered on IDT_ATIVO "N" still
        ' finds it.
        Assert.True(CBool(Cli.D_sp_GalravanCli()))
        Cli.IDT_ATIVO = "N"
        Assert.Equal("Construtora Sol", Rows(Cli.S_sp_GalravanCli()).Single()("DES_NOME"))
    End Sub

    <Fact>
    Public Sub CliProj_ListsTheProjectsOfEveryClient_AfterAnotherClientWasSaved()
        Reset("GALRAVAN_", "GALRAVANCLI", "GALRAVANDEF", "GALRAVANDES")
        For Each Nome As String In {"Construtora Sol", "Engenharia Lua"}
            Dim Novo As New GalravanCliBLL
            Novo.ID_CLIENTE = 0 : Novo.DES_NOME = Nome : Novo.IDT_ATIVO = "T"
            ' The table starts empty, so the clients get ids 1 and 2, and their projects 21 and
            ' 22.
            Dim IdCliente As Integer = Novo.IU_sp_GalravanCli()
            Exec("GALRAVAN_", "Insert Into GALRAVANDEF (PRJTIPO, PRJNOME, ID, VERSION, CLOSED, ID_CLIENTE, ID_USER) Values (?, ?, ?, ?, ?, ?, ?)",
                 "ELE", "Projeto " & Nome, 20 + IdCliente, "1", "N", IdCliente, 1)
            Exec("GALRAVAN_", "Insert Into GALRAVANDES (PRJNOME, PRJTIPO, PRJDWG, PRJDWGNOME, DTCAD, ID) Values (?, ?, ?, ?, ?, ?)",
                 "Projeto " & Nome, "ELE", "PLANTA.DWG", "Planta baixa", "2026-12-01", 20 + IdCliente)
        Next
        ' The client form saves a change to the second client.
        Dim Cliente As New GalravanCliBLL
        Cliente.ID_CLIENTE = 2 : Cliente.DES_NOME = "Engenharia Lua" : Cliente.DES_FANTASIA = "Lua" : Cliente.IDT_ATIVO = "T"
        ' Updating client 2 must leave both clients' projects in the listing that follows.
        Cliente.IU_sp_GalravanCli()

        ' The project manager then lists the projects of the active clients.
        Dim Projetos As New GalravanCliBLL
        ' A fresh object with only the active flag set, so no client id from an earlier object
        ' narrows the list.
        Projetos.IDT_ATIVO = "T"
        Assert.Equal({"Projeto Construtora Sol", "Projeto Engenharia Lua"},
                     Rows(Projetos.S_sp_GalravanCli_ProjCliente()).Select(Function(r) CStr(r("PRJNOME"))).ToArray())
    End Sub

    <Fact>
    Public Sub DefAndDes_ListProjectsAndDrawingsAndTransferAProject()
        SeedProject(3)
        Dim Def As New GalravanDefBLL
        Def.ID = "20" : Def.ID_USER = 2
        ' Project 20 moves from user 1 to user 2: the list for user 2 finds it, and the list for
        ' user 1 is empty.
        Assert.True(CBool(Def.U_sp_TransferProj()))
        Assert.Equal("Edifício Aurora", Rows(Def.S_sp_GalravanDef_IdUser()).Single()("PRJNOME"))
        Def.ID_USER = 1
        Assert.Empty(Rows(Def.S_sp_GalravanDef_IdUser()))

        Dim Des As New GalravanDesBLL
        Des.ID_CLIENTE = 3
        ' Drawings are reached by client through the project's ID_CLIENTE 3.
        Assert.Equal("Planta baixa", Rows(Des.S_sp_GalravanDes_Cliente()).Single()("PRJDWGNOME"))
    End Sub

    <Fact>
    Public Sub AComp_InsertsReadsUpdatesAndDeactivatesAFollowUpEntry()
        Reset("GALRAVAN_", "GALRAVANACOMP")
        Dim AComp As New GalravanACompBLL
        AComp.ID_ACOMP = 0 : AComp.ID = 20 : AComp.PRJDWGNOME = "Planta baixa" : AComp.DES_ACOMP = "Revisão"
        AComp.DT_ACOMP = "2026-12-14" : AComp.NUM_HORAS = 2.5 : AComp.IDT_ATIVO = "T" : AComp.ID_CLIENTE = 3
        ' ID_ACOMP = 0 inserts and returns the new id, 1.
        Dim IdAcomp As Double = AComp.IU_sp_GalravanAcomp()
        Assert.Equal(1.0, IdAcomp)
        AComp.ID_ACOMP = IdAcomp : AComp.DES_ACOMP = "Revisão final"
        Assert.Equal(IdAcomp, CDbl(AComp.IU_sp_GalravanAcomp()))

        Dim Row As DataRow = Rows(AComp.S_sp_GalravanAComp_ProjDwg()).Single()
        Assert.Equal("Revisão final", Row("DES_ACOMP"))
        Assert.Equal(2.5, CDbl(Row("NUM_HORAS")))
        ' No drawing named: the entries of the project are listed.
        AComp.PRJDWGNOME = Nothing
        Assert.Single(Rows(AComp.S_sp_GalravanAComp_ProjDwg()))
        Assert.True(CBool(AComp.D_sp_GalravanAComp()))
        ' Unlike clients and users, the follow-up entry is really removed, since the listing comes
        ' back empty.
        Assert.Empty(Rows(AComp.S_sp_GalravanAComp_ProjDwg()))
    End Sub

    <Fact>
    Public Sub User_InsertsReadsUpdatesAndDeactivatesAUser()
        Reset("GALRAVAN_", "GALRAVANUSER")
        Dim User As New GalravanUserBLL
        User.ID_USER = 0 : User.DES_USER = "projetista" : User.IDT_ATIVO = "T"
        Dim IdUser As Double = User.IU_sp_GalravanUser()
        Assert.Equal(1.0, IdUser)
        User.ID_USER = IdUser : User.DES_OBS = "Equipe elétrica"
        Assert.Equal(IdUser, CDbl(User.IU_sp_GalravanUser()))
        Assert.Equal("Equipe elétrica", Rows(User.S_sp_GalravanUser_IdUser()).Single()("DES_OBS"))

        Assert.True(CBool(User.D_sp_GalravanUser()))
        ' Deleting a user keeps the row and sets IDT_ATIVO to "F", where deleting a client sets
        ' "N".
        Assert.Equal("F", Rows(User.S_sp_GalravanUser_IdUser()).Single()("IDT_ATIVO"))
    End Sub

End Class
