' Builds empty DataTable schemas on request and hosts a few AutoCAD helpers: zooming to an entity,
' saving and restoring the UCS from AutoLISP, a progress-meter test command, and writing a list of
' objects to a UTF-8 text file. CreateDataTable chooses a column layout from a key string and
' returns a table with no rows, for other code to fill. GetScreenZoom and SetScreenZoom share the
' ScreenTactual field, so the saved matrix only comes back if GetScreenZoom ran earlier on the
' same LibraryCad instance. SaveText_To_File is Shared and uses a ProgressMeter while it writes,
' so it needs no instance state.
Imports System.Threading
Imports System.Text
Imports ACSMCOMPONENTSLib
Imports Autodesk.AutoCAD.ApplicationServices
Imports Autodesk.AutoCAD.ApplicationServices.Application
Imports Autodesk.AutoCAD.DatabaseServices
Imports Autodesk.AutoCAD.DatabaseServices.DxfCode
Imports Autodesk.AutoCAD.EditorInput
Imports Autodesk.AutoCAD.Geometry
Imports Autodesk.AutoCAD.Runtime
Imports Galravan.ModFramework
Imports Autodesk.AutoCAD.Internal

Partial Public Class LibraryCad

    Implements IExtensionApplication

    ''' <summary>
    ''' Holds the UCS matrix captured by GetScreenZoom until SetScreenZoom writes it back; until the
    ''' first capture it holds the default Matrix3d value, not a saved UCS.
    ''' </summary>
    Public ScreenTactual As Matrix3d


#Region "DataTable"

    '******************************************************************************************
    '*  Routine Name    : CreateDataTable
    '*
    '*  Date    : June 23, 2003
    '******************************************************************************************
    Public Function CreateDataTable(ByVal TypeTable As String) As DataTable


        ' CreateDataTable matches TypeTable against fixed keys and adds typed columns in a set
        ' order to a fresh DataTable, so callers can read columns by name or by ordinal; no rows
        ' are ever added here.
        Dim dbcolumn As DataColumn

        ' These variables only carry each new column to Columns.Add and are reused from case to
        ' case; their suffixes (TP/LP and numbers, with 13 and 14 skipped) do not match column
        ' names or positions.
        Dim dbcol As DataColumn
        Dim dbcol2 As DataColumn
        Dim dbcolA As DataColumn
        Dim dbcolB As DataColumn
        Dim dbcolC As DataColumn
        Dim dbcolD As DataColumn
        Dim dbcolE As DataColumn
        Dim dbcolF As DataColumn
        Dim dbcolTP1 As DataColumn
        Dim dbcolLP1 As DataColumn
        Dim dbcolTP2 As DataColumn
        Dim dbcolLP2 As DataColumn
        Dim dbcolTP3 As DataColumn
        Dim dbcolLP3 As DataColumn
        Dim dbcolTP4 As DataColumn
        Dim dbcolLP4 As DataColumn
        Dim dbcolTP5 As DataColumn
        Dim dbcolLP5 As DataColumn
        Dim dbcolTP6 As DataColumn
        Dim dbcolLP6 As DataColumn
        Dim dbcolTP7 As DataColumn
        Dim dbcolLP7 As DataColumn
        Dim dbcolTP8 As DataColumn
        Dim dbcolLP8 As DataColumn
        Dim dbcolTP9 As DataColumn
        Dim dbcolLP9 As DataColumn
        Dim dbcolTP10 As DataColumn
        Dim dbcolLP10 As DataColumn
        Dim dbcolTP11 As DataColumn
        Dim dbcolLP11 As DataColumn
        Dim dbcolTP12 As DataColumn
        Dim dbcolLP12 As DataColumn
        Dim dbcolTP15 As DataColumn
        Dim dbcolLP15 As DataColumn
        Dim dbcolTP16 As DataColumn
        Dim dbcolLP16 As DataColumn
        Dim dbcolTP17 As DataColumn
        Dim dbcolLP17 As DataColumn
        Dim dbcolTP18 As DataColumn
        Dim dbcolLP18 As DataColumn
        Dim dbcolTP19 As DataColumn

        ' The table is created before the Try, so a TypeTable that matches no Case still returns a
        ' valid table with zero columns rather than Nothing.
        Dim dataTabela As DataTable = Nothing
        Dim dbrow As DataRow = Nothing

        ' Cria uma nova instância do DataTable.
        dataTabela = New DataTable()

        ' Each call makes new DataColumn objects, so no column is ever shared between two returned
        ' tables; a DataColumn can belong to only one table.
        Try


            ' There is no Case Else: an unknown key, including an empty string, falls through
            ' silently and yields the column-less table.
            Select Case TypeTable

                ' Columns are added in the Add order below, not the order of creation, so this
                ' table reads NameGroup, HandleGroup, ListaHandleLine, ListaHandleObjLigado,
                ' Field1, Field2, Field3 (ordinals 0 to 6).
                Case "mapeamento_tubparalelo"

                    dbcolumn = New DataColumn("NameGroup", Type.GetType("System.String"))
                    dbcol2 = New DataColumn("HandleGroup", Type.GetType("System.String"))
                    dbcol = New DataColumn("ListaHandleLine", Type.GetType("System.String"))
                    dbcolA = New DataColumn("ListaHandleObjLigado", Type.GetType("System.String"))
                    dbcolB = New DataColumn("Field1", Type.GetType("System.String"))
                    dbcolC = New DataColumn("Field2", Type.GetType("System.String"))
                    dbcolD = New DataColumn("Field3", Type.GetType("System.String"))

                    dataTabela.Columns.Add(dbcolumn)
                    dataTabela.Columns.Add(dbcol2)
                    dataTabela.Columns.Add(dbcol)
                    dataTabela.Columns.Add(dbcolA)
                    dataTabela.Columns.Add(dbcolB)
                    dataTabela.Columns.Add(dbcolC)
                    dataTabela.Columns.Add(dbcolD)

                Case "dtaeleobjc"

                    ' ID is Int16, so any value outside -32768 to 32767 is rejected when stored in
                    ' a row.
                    dbcolumn = New DataColumn("ID", Type.GetType("System.Int16"))
                    dbcol2 = New DataColumn("DWG", Type.GetType("System.String"))
                    dbcol = New DataColumn("TYPE1", Type.GetType("System.String"))
                    dbcolA = New DataColumn("FIELD1", Type.GetType("System.String"))
                    dbcolB = New DataColumn("TYPE2", Type.GetType("System.String"))
                    dbcolC = New DataColumn("FIELD2", Type.GetType("System.String"))
                    dbcolD = New DataColumn("TYPE3", Type.GetType("System.String"))
                    dbcolE = New DataColumn("FIELD3", Type.GetType("System.String"))
                    dbcolF = New DataColumn("TYPE4", Type.GetType("System.String"))
                    dbcolTP1 = New DataColumn("FIELD4", Type.GetType("System.String"))
                    dbcolLP1 = New DataColumn("TYPE5", Type.GetType("System.String"))
                    dbcolTP2 = New DataColumn("FIELD5", Type.GetType("System.String"))
                    dbcolLP2 = New DataColumn("TYPE6", Type.GetType("System.String"))
                    dbcolTP3 = New DataColumn("FIELD6", Type.GetType("System.String"))
                    dbcolLP3 = New DataColumn("TYPE7", Type.GetType("System.String"))
                    dbcolTP4 = New DataColumn("FIELD7", Type.GetType("System.String"))
                    dbcolLP4 = New DataColumn("TYPE8", Type.GetType("System.String"))
                    dbcolTP5 = New DataColumn("FIELD8", Type.GetType("System.String"))
                    dbcolLP5 = New DataColumn("TYPE9", Type.GetType("System.String"))
                    dbcolTP6 = New DataColumn("FIELD9", Type.GetType("System.String"))
                    dbcolLP6 = New DataColumn("TYPE10", Type.GetType("System.String"))
                    dbcolTP7 = New DataColumn("FIELD10", Type.GetType("System.String"))
                    dbcolLP7 = New DataColumn("TYPE11", Type.GetType("System.String"))
                    dbcolTP8 = New DataColumn("FIELD11", Type.GetType("System.String"))
                    dbcolLP8 = New DataColumn("TYPE12", Type.GetType("System.String"))
                    dbcolTP9 = New DataColumn("FIELD12", Type.GetType("System.String"))
                    dbcolLP9 = New DataColumn("TYPE13", Type.GetType("System.String"))
                    dbcolTP10 = New DataColumn("FIELD13", Type.GetType("System.String"))
                    dbcolLP10 = New DataColumn("TYPE14", Type.GetType("System.String"))
                    dbcolTP11 = New DataColumn("FIELD14", Type.GetType("System.String"))
                    dbcolLP11 = New DataColumn("TYPE15", Type.GetType("System.String"))
                    dbcolTP12 = New DataColumn("FIELD15", Type.GetType("System.String"))
                    dbcolLP12 = New DataColumn("TYPE16", Type.GetType("System.String"))
                    dbcolTP15 = New DataColumn("FIELD16", Type.GetType("System.String"))
                    dbcolLP15 = New DataColumn("TYPE17", Type.GetType("System.String"))
                    dbcolTP16 = New DataColumn("FIELD17", Type.GetType("System.String"))
                    dbcolLP16 = New DataColumn("TYPE18", Type.GetType("System.String"))
                    dbcolTP17 = New DataColumn("FIELD18", Type.GetType("System.String"))
                    dbcolLP17 = New DataColumn("TYPE19", Type.GetType("System.String"))
                    dbcolTP18 = New DataColumn("FIELD19", Type.GetType("System.String"))
                    dbcolLP18 = New DataColumn("TYPE20", Type.GetType("System.String"))
                    dbcolTP19 = New DataColumn("FIELD20", Type.GetType("System.String"))

                    ' The resulting layout is ID, DWG, then TYPE1, FIELD1 through TYPE20, FIELD20:
                    ' 42 columns, with TYPEn at ordinal 2n and FIELDn at 2n+1; for example TYPE5
                    ' is column 10 and FIELD5 is column 11.
                    dataTabela.Columns.Add(dbcolumn)
                    dataTabela.Columns.Add(dbcol2)
                    dataTabela.Columns.Add(dbcol)
                    dataTabela.Columns.Add(dbcolA)
                    dataTabela.Columns.Add(dbcolB)
                    dataTabela.Columns.Add(dbcolC)
                    dataTabela.Columns.Add(dbcolD)
                    dataTabela.Columns.Add(dbcolE)
                    dataTabela.Columns.Add(dbcolF)
                    dataTabela.Columns.Add(dbcolTP1)
                    dataTabela.Columns.Add(dbcolLP1)
                    dataTabela.Columns.Add(dbcolTP2)
                    dataTabela.Columns.Add(dbcolLP2)
                    dataTabela.Columns.Add(dbcolTP3)
                    dataTabela.Columns.Add(dbcolLP3)
                    dataTabela.Columns.Add(dbcolTP4)
                    dataTabela.Columns.Add(dbcolLP4)
                    dataTabela.Columns.Add(dbcolTP5)
                    dataTabela.Columns.Add(dbcolLP5)
                    dataTabela.Columns.Add(dbcolTP6)
                    dataTabela.Columns.Add(dbcolLP6)
                    dataTabela.Columns.Add(dbcolTP7)
                    dataTabela.Columns.Add(dbcolLP7)
                    dataTabela.Columns.Add(dbcolTP8)
                    dataTabela.Columns.Add(dbcolLP8)
                    dataTabela.Columns.Add(dbcolTP9)
                    dataTabela.Columns.Add(dbcolLP9)
                    dataTabela.Columns.Add(dbcolTP10)
                    dataTabela.Columns.Add(dbcolLP10)
                    dataTabela.Columns.Add(dbcolTP11)
                    dataTabela.Columns.Add(dbcolLP11)
                    dataTabela.Columns.Add(dbcolTP12)
                    dataTabela.Columns.Add(dbcolLP12)
                    dataTabela.Columns.Add(dbcolTP15)
                    dataTabela.Columns.Add(dbcolLP15)
                    dataTabela.Columns.Add(dbcolTP16)
                    dataTabela.Columns.Add(dbcolLP16)
                    dataTabela.Columns.Add(dbcolTP17)
                    dataTabela.Columns.Add(dbcolLP17)
                    dataTabela.Columns.Add(dbcolTP18)
                    dataTabela.Columns.Add(dbcolLP18)
                    dataTabela.Columns.Add(dbcolTP19)

                Case "diagnostico"

                    ' TypeObject is the only numeric column here (Int16); Handle and Descricao are
                    ' strings.
                    dbcolumn = New DataColumn("TypeObject", Type.GetType("System.Int16"))
                    dbcol = New DataColumn("Handle", Type.GetType("System.String"))
                    dbcolA = New DataColumn("Descricao", Type.GetType("System.String"))

                    dataTabela.Columns.Add(dbcolumn)
                    dataTabela.Columns.Add(dbcol)
                    dataTabela.Columns.Add(dbcolA)

                ' Three string columns keyed by Handle; Retorno is text here, unlike the Int16
                ' Retorno in orderlistcircauto.
                Case "handlecircuito"

                    dbcolumn = New DataColumn("Handle", Type.GetType("System.String"))
                    dbcol = New DataColumn("Circuito", Type.GetType("System.String"))
                    dbcolA = New DataColumn("Retorno", Type.GetType("System.String"))

                    dataTabela.Columns.Add(dbcolumn)
                    dataTabela.Columns.Add(dbcol)
                    dataTabela.Columns.Add(dbcolA)

                Case "handletub_circ"

                    dbcolumn = New DataColumn("Handle", Type.GetType("System.String"))
                    dbcol = New DataColumn("Circuito", Type.GetType("System.String"))
                    dbcolA = New DataColumn("Campo1", Type.GetType("System.String"))
                    dbcolB = New DataColumn("Campo2", Type.GetType("System.String"))

                    dataTabela.Columns.Add(dbcolumn)
                    dataTabela.Columns.Add(dbcol)
                    dataTabela.Columns.Add(dbcolA)
                    dataTabela.Columns.Add(dbcolB)

                Case "treeinterruptor"

                    dbcolumn = New DataColumn("Interruptor", Type.GetType("System.String"))
                    dbcol = New DataColumn("Chave", Type.GetType("System.String"))
                    dbcolA = New DataColumn("Campo1", Type.GetType("System.String"))
                    dbcolB = New DataColumn("Campo2", Type.GetType("System.String"))
                    dbcolC = New DataColumn("CircObj", Type.GetType("System.String"))
                    dbcolD = New DataColumn("Flag", Type.GetType("System.String"))

                    dataTabela.Columns.Add(dbcolumn)
                    dataTabela.Columns.Add(dbcol)
                    dataTabela.Columns.Add(dbcolA)
                    dataTabela.Columns.Add(dbcolB)
                    dataTabela.Columns.Add(dbcolC)
                    dataTabela.Columns.Add(dbcolD)

                Case "orderlistcircauto"

                    dbcolumn = New DataColumn("Handle", Type.GetType("System.String"))
                    dbcol = New DataColumn("Circuito", Type.GetType("System.String"))
                    ' Fase, Neutro, Terra and Retorno are Int16 in this layout, so they can be
                    ' summed or compared numerically, while listcircuit keeps its Fase, Neutro and
                    ' Terra as strings.
                    dbcolA = New DataColumn("Fase", Type.GetType("System.Int16"))
                    dbcolB = New DataColumn("Neutro", Type.GetType("System.Int16"))
                    dbcolC = New DataColumn("Terra", Type.GetType("System.Int16"))
                    dbcolD = New DataColumn("Retorno", Type.GetType("System.Int16"))
                    dbcolE = New DataColumn("Completo", Type.GetType("System.String"))

                    dataTabela.Columns.Add(dbcolumn)
                    dataTabela.Columns.Add(dbcol)
                    dataTabela.Columns.Add(dbcolA)
                    dataTabela.Columns.Add(dbcolB)
                    dataTabela.Columns.Add(dbcolC)
                    dataTabela.Columns.Add(dbcolD)
                    dataTabela.Columns.Add(dbcolE)

                Case "pathcircinterruptor"

                    dbcolumn = New DataColumn("Circuito", Type.GetType("System.String"))
                    dbcol = New DataColumn("Handle", Type.GetType("System.String"))
                    dbcolA = New DataColumn("Interruptor", Type.GetType("System.String"))
                    dbcolB = New DataColumn("Retorno", Type.GetType("System.String"))

                    dataTabela.Columns.Add(dbcolumn)
                    dataTabela.Columns.Add(dbcol)
                    dataTabela.Columns.Add(dbcolA)
                    dataTabela.Columns.Add(dbcolB)

                Case "order_retorno"

                    ' Two string columns, Qdc then Retorno.
                    dbcolumn = New DataColumn("Qdc", Type.GetType("System.String"))
                    dbcol = New DataColumn("Retorno", Type.GetType("System.String"))

                    dataTabela.Columns.Add(dbcolumn)
                    dataTabela.Columns.Add(dbcol)

                Case "listcircuit"

                    dbcolumn = New DataColumn("Circuito", Type.GetType("System.String"))
                    dbcol = New DataColumn("Fase", Type.GetType("System.String"))
                    dbcolA = New DataColumn("SecaoFase", Type.GetType("System.String"))
                    dbcolB = New DataColumn("Neutro", Type.GetType("System.String"))
                    dbcolC = New DataColumn("SecaoNeutro", Type.GetType("System.String"))
                    dbcolD = New DataColumn("Terra", Type.GetType("System.String"))
                    dbcolE = New DataColumn("SecaoTerra", Type.GetType("System.String"))
                    dbcolF = New DataColumn("CodEle", Type.GetType("System.String"))

                    dataTabela.Columns.Add(dbcolumn)
                    dataTabela.Columns.Add(dbcol)
                    dataTabela.Columns.Add(dbcolA)
                    dataTabela.Columns.Add(dbcolB)
                    dataTabela.Columns.Add(dbcolC)
                    dataTabela.Columns.Add(dbcolD)
                    dataTabela.Columns.Add(dbcolE)
                    dataTabela.Columns.Add(dbcolF)

                Case "pathcad"

                    ' A single-column table; each row carries one PathTree string.
                    dbcolumn = New DataColumn("PathTree", Type.GetType("System.String"))

                    dataTabela.Columns.Add(dbcolumn)

                Case "handleselected"

                    dbcolumn = New DataColumn("HandleTub", Type.GetType("System.String"))
                    dbcol = New DataColumn("Flag", Type.GetType("System.String"))


                    dataTabela.Columns.Add(dbcolumn)
                    dataTabela.Columns.Add(dbcol)


                ' The widest of the circuit layouts at 13 columns; TamChave (ordinal 9) is the
                ' only Int16, and all the others, flag-like ones such as EhTomada and EhUltimaTub
                ' included, hold strings.
                Case "mapeamento"

                    dbcolumn = New DataColumn("Qdc", Type.GetType("System.String"))
                    dbcol = New DataColumn("Chave", Type.GetType("System.String"))
                    dbcolA = New DataColumn("HandleTub", Type.GetType("System.String"))
                    dbcolB = New DataColumn("HandleObj", Type.GetType("System.String"))
                    dbcolC = New DataColumn("CircObj", Type.GetType("System.String"))
                    dbcolD = New DataColumn("Flag", Type.GetType("System.String"))
                    dbcolE = New DataColumn("EhTomada", Type.GetType("System.String"))
                    dbcolF = New DataColumn("Luminaria", Type.GetType("System.String"))
                    dbcolTP1 = New DataColumn("CircObj_Original", Type.GetType("System.String"))
                    dbcolLP1 = New DataColumn("TamChave", Type.GetType("System.Int16"))
                    dbcolTP2 = New DataColumn("Interruptor", Type.GetType("System.String"))
                    dbcolLP2 = New DataColumn("EhUltimaTub", Type.GetType("System.String"))
                    dbcolTP3 = New DataColumn("CircObj_Prox", Type.GetType("System.String"))

                    dataTabela.Columns.Add(dbcolumn)
                    dataTabela.Columns.Add(dbcol)
                    dataTabela.Columns.Add(dbcolA)
                    dataTabela.Columns.Add(dbcolB)
                    dataTabela.Columns.Add(dbcolC)
                    dataTabela.Columns.Add(dbcolD)
                    dataTabela.Columns.Add(dbcolE)
                    dataTabela.Columns.Add(dbcolF)
                    dataTabela.Columns.Add(dbcolTP1)
                    dataTabela.Columns.Add(dbcolLP1)
                    dataTabela.Columns.Add(dbcolTP2)
                    dataTabela.Columns.Add(dbcolLP2)
                    dataTabela.Columns.Add(dbcolTP3)

                Case "mapeamento_tub"

                    ' Added as HandleGroup, ObjectIdGroup, HandleTub, HandleObj1, HandleObj2;
                    ' ObjectIdGroup is a string column, so any ObjectId must be stored as text.
                    dbcolumn = New DataColumn("HandleGroup", Type.GetType("System.String"))
                    dbcol2 = New DataColumn("ObjectIdGroup", Type.GetType("System.String"))
                    dbcol = New DataColumn("HandleTub", Type.GetType("System.String"))
                    dbcolA = New DataColumn("HandleObj1", Type.GetType("System.String"))
                    dbcolB = New DataColumn("HandleObj2", Type.GetType("System.String"))

                    dataTabela.Columns.Add(dbcolumn)
                    dataTabela.Columns.Add(dbcol2)
                    dataTabela.Columns.Add(dbcol)
                    dataTabela.Columns.Add(dbcolA)
                    dataTabela.Columns.Add(dbcolB)

                Case "apau_printambiente"

                    dbcolumn = New DataColumn("Handle", Type.GetType("System.String"))
                    dbcol = New DataColumn("Circuito", Type.GetType("System.String"))
                    dbcolA = New DataColumn("Retorno", Type.GetType("System.String"))
                    dbcolB = New DataColumn("Tipo", Type.GetType("System.String"))
                    dbcolC = New DataColumn("Ambiente", Type.GetType("System.String"))
                    dbcolD = New DataColumn("TSaida", Type.GetType("System.String"))
                    dbcolE = New DataColumn("Campo1", Type.GetType("System.Int16"))
                    dbcolF = New DataColumn("Campo2", Type.GetType("System.Int16"))
                    ' Campo3 is typed System.Object, so it accepts a value of any type, while
                    ' Campo1 and Campo2 accept only Int16 values.
                    dbcolTP1 = New DataColumn("Campo3", Type.GetType("System.Object"))

                    dataTabela.Columns.Add(dbcolumn)
                    dataTabela.Columns.Add(dbcol)
                    dataTabela.Columns.Add(dbcolA)
                    dataTabela.Columns.Add(dbcolB)
                    dataTabela.Columns.Add(dbcolC)
                    dataTabela.Columns.Add(dbcolD)
                    dataTabela.Columns.Add(dbcolE)
                    dataTabela.Columns.Add(dbcolF)
                    dataTabela.Columns.Add(dbcolTP1)

                Case "listamaterial"

                    dbcolumn = New DataColumn("Id", Type.GetType("System.Int16"))
                    dbcol = New DataColumn("CodEle", Type.GetType("System.String"))
                    dbcolA = New DataColumn("CodClas", Type.GetType("System.String"))
                    ' LenTub uses Decimal, so summed lengths avoid binary floating-point rounding.
                    dbcolB = New DataColumn("LenTub", Type.GetType("System.Decimal"))

                    dataTabela.Columns.Add(dbcolumn)
                    dataTabela.Columns.Add(dbcol)
                    dataTabela.Columns.Add(dbcolA)
                    dataTabela.Columns.Add(dbcolB)

                Case "listamaterial_detalhes"

                    ' Ten columns: ID_PROJ is Int16 and QTDOBJ is Decimal, so quantities may be
                    ' fractional; the rest are strings.
                    dbcolumn = New DataColumn("ID_PROJ", Type.GetType("System.Int16"))
                    dbcol = New DataColumn("CODELE", Type.GetType("System.String"))
                    dbcolA = New DataColumn("CODINSU", Type.GetType("System.String"))
                    dbcolB = New DataColumn("QTDOBJ", Type.GetType("System.Decimal"))
                    dbcolC = New DataColumn("DESOBJ", Type.GetType("System.String"))
                    dbcolD = New DataColumn("DESNOTA", Type.GetType("System.String"))
                    dbcolE = New DataColumn("FIELD1", Type.GetType("System.String"))
                    dbcolF = New DataColumn("FIELD2", Type.GetType("System.String"))
                    dbcolTP1 = New DataColumn("DES_HANDLE", Type.GetType("System.String"))
                    dbcolLP1 = New DataColumn("CODCOMP", Type.GetType("System.String"))

                    dataTabela.Columns.Add(dbcolumn)
                    dataTabela.Columns.Add(dbcol)
                    dataTabela.Columns.Add(dbcolA)
                    dataTabela.Columns.Add(dbcolB)
                    dataTabela.Columns.Add(dbcolC)
                    dataTabela.Columns.Add(dbcolD)
                    dataTabela.Columns.Add(dbcolE)
                    dataTabela.Columns.Add(dbcolF)
                    dataTabela.Columns.Add(dbcolTP1)
                    dataTabela.Columns.Add(dbcolLP1)

                Case "importacaodwg"

                    dbcolumn = New DataColumn("ObjId", Type.GetType("System.String"))
                    dbcol = New DataColumn("NameBlock", Type.GetType("System.String"))
                    dbcolA = New DataColumn("ListaAtt", Type.GetType("System.String"))
                    dbcolB = New DataColumn("Handle", Type.GetType("System.String"))
                    ' Type.GetType with a bare name only looks in the calling assembly and
                    ' mscorlib, so the GetType operator is used to get the Bitmap type from
                    ' System.Drawing directly.
                    dbcolC = New DataColumn("ImgBlock", GetType(System.Drawing.Bitmap))
                    dbcolD = New DataColumn("CodClas", Type.GetType("System.String"))
                    dbcolE = New DataColumn("EleMenu", Type.GetType("System.String"))
                    dbcolF = New DataColumn("EleLeg", Type.GetType("System.String"))
                    dbcolTP1 = New DataColumn("CodLay", Type.GetType("System.String"))
                    dbcolLP1 = New DataColumn("EleCor", Type.GetType("System.String"))
                    dbcolTP2 = New DataColumn("EleEsc", Type.GetType("System.String"))
                    dbcolLP2 = New DataColumn("EleLType", Type.GetType("System.String"))
                    dbcolTP3 = New DataColumn("Field1", Type.GetType("System.String"))
                    dbcolLP3 = New DataColumn("Field2", Type.GetType("System.String"))
                    dbcolTP4 = New DataColumn("Field3", Type.GetType("System.String"))
                    dbcolLP4 = New DataColumn("Field4", Type.GetType("System.String"))
                    dbcolTP5 = New DataColumn("Field5", Type.GetType("System.String"))

                    dataTabela.Columns.Add(dbcolumn)
                    dataTabela.Columns.Add(dbcol)
                    dataTabela.Columns.Add(dbcolA)
                    dataTabela.Columns.Add(dbcolB)
                    dataTabela.Columns.Add(dbcolC)
                    dataTabela.Columns.Add(dbcolD)
                    dataTabela.Columns.Add(dbcolE)
                    dataTabela.Columns.Add(dbcolF)
                    dataTabela.Columns.Add(dbcolTP1)
                    dataTabela.Columns.Add(dbcolLP1)
                    dataTabela.Columns.Add(dbcolTP2)
                    dataTabela.Columns.Add(dbcolLP2)
                    dataTabela.Columns.Add(dbcolTP3)
                    dataTabela.Columns.Add(dbcolLP3)
                    dataTabela.Columns.Add(dbcolTP4)
                    dataTabela.Columns.Add(dbcolLP4)
                    dataTabela.Columns.Add(dbcolTP5)

                ' Column names are used as they stand: IdAtt, TagValue, TextString, Field1,
                ' Field12, Field3, so lookups by name must use Field12 for the fifth column.
                Case "importacaoatt"

                    dbcolumn = New DataColumn("IdAtt", Type.GetType("System.String"))
                    dbcol = New DataColumn("TagValue", Type.GetType("System.String"))
                    dbcolA = New DataColumn("TextString", Type.GetType("System.String"))
                    dbcolB = New DataColumn("Field1", Type.GetType("System.String"))
                    dbcolC = New DataColumn("Field12", Type.GetType("System.String"))
                    dbcolD = New DataColumn("Field3", Type.GetType("System.String"))

                    dataTabela.Columns.Add(dbcolumn)
                    dataTabela.Columns.Add(dbcol)
                    dataTabela.Columns.Add(dbcolA)
                    dataTabela.Columns.Add(dbcolB)
                    dataTabela.Columns.Add(dbcolC)
                    dataTabela.Columns.Add(dbcolD)

            End Select


        Catch e As Autodesk.AutoCAD.Runtime.Exception
            ' Only Autodesk.AutoCAD.Runtime.Exception is caught: it is reported through
            ' LibraryError with code LibraryCad006 and the method returns Nothing, so callers must
            ' handle Nothing as well as an empty schema; any other exception type reaches the
            ' caller.
            LibraryError.CreateErrorGalravan(Err, "Error in datatable info creating - " + e.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "LibraryCad006")
            Return Nothing
        End Try

        ' The returned table has columns but no rows.
        Return dataTabela
    End Function

#End Region

    ''' <summary>
    ''' ZoomObject declares no return type, so it returns Object holding True or False; it zooms the
    ''' active document's editor to the bounding box of Ent, or of the object resolved from Handle.
    ''' </summary>
    Public Function ZoomObject(Ent As Entity, Optional Handle As Object = Nothing)
        Try

            Dim ed = Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument.Editor

            ' Handle is used only when Ent is Nothing; it is converted with CStr and passed to
            ' ObjectFromHandle, and if both arguments are Nothing, Ent stays Nothing for the next
            ' line.
            If Ent Is Nothing And Handle IsNot Nothing Then Ent = ObjectFromHandle(CStr(Handle), Nothing)

            ' GeometricExtents gives the entity's axis-aligned box in world coordinates; the local
            ' copy is changed below, not the entity.
            Dim eExt = Ent.GeometricExtents

            '' Express the extents in the UCS that is active in this viewport
            eExt.TransformBy(ed.CurrentUserCoordinateSystem.Inverse)

            ' ZoomWin gets the two corners in current UCS coordinates after the inverse UCS
            ' transform above.
            ZoomWin(ed, eExt.MinPoint, eExt.MaxPoint)

            Return True

        Catch ex As Autodesk.AutoCAD.Runtime.Exception
            ' Only AutoCAD runtime errors become this message box and a False result; other
            ' exception types propagate.
            MsgBox("Não foi possível efetuar o zoom no objeto - " + ex.Message, MsgBoxStyle.Information, "Zoom objeto")
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Callable from AutoLISP as (GetScreenZoom); it ignores Rbf and stores the current UCS matrix,
    ''' not the view, in ScreenTactual. Returning Nothing gives nil on the LISP side.
    ''' </summary>
    <LispFunction("GetScreenZoom")> _
    Public Function GetScreenZoom(ByVal Rbf As ResultBuffer) As ResultBuffer

        ' Get the current document
        Dim acDoc As Document = Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument
        ' This overwrites any earlier capture, so only the most recent call's UCS can be restored.
        ScreenTactual = acDoc.Editor.CurrentUserCoordinateSystem

        Return Nothing

    End Function

    ''' <summary>
    ''' Callable from AutoLISP as (SetScreenZoom); it ignores Rbf and makes ScreenTactual the
    ''' current UCS, returning nil.
    ''' </summary>
    <LispFunction("SetScreenZoom")> _
    Public Function SetScreenZoom(ByVal Rbf As ResultBuffer) As ResultBuffer

        ' Get the current document
        Dim acDoc As Document = Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument
        ' If GetScreenZoom has not run on this instance, this assigns the field's default Matrix3d
        ' instead of a saved UCS.
        acDoc.Editor.CurrentUserCoordinateSystem = ScreenTactual

        Return Nothing

    End Function

    ''' <summary>
    ''' The PB command shows a ProgressMeter on the status bar and steps it through a fixed loop
    ''' with about 5 ms per step, roughly half a second in all.
    ''' </summary>
    <CommandMethod("PB")> _
    Public Sub ProgressBarManaged()
        Dim pm As New ProgressMeter

        pm.Start("Testing Progress Bar")

        pm.SetLimit(100)

        ' The loop runs 101 times (0 to 100 inclusive), one more step than the limit of 100 set
        ' above.
        For i As Integer = 0 To 100
            Thread.Sleep(5)
            pm.MeterProgress()

            ' DoEvents lets the window pump messages so the meter repaints while the thread
            ' sleeps.
            System.Windows.Forms.Application.DoEvents()

        Next

        pm.Stop()

    End Sub

    ' This function simply store the entities to file
    ' as a string inside.
    ' Row separator (if any) is simply CR+LF (for windows)
    Public Shared Function SaveText_To_File(ByVal ArrayList_Object As Object, _
                                                Optional ByVal FullPath As String = "", _
                                                Optional ByVal ErrInfo As String = "", _
                                                    Optional ByVal CreateCab As Boolean = False) As Boolean
        ' Result turns True only after every item has been written and the writer closed; any
        ' earlier exit leaves it False.
        Dim Result As Boolean = False
        Dim CtrlCab As Integer = 0
        Dim AplicationName As String = My.Settings.Application
        ' Encoding.UTF8 makes StreamWriter write a byte-order mark at the start of the file.
        Dim StrEncod As Encoding = Encoding.UTF8
        Dim Writer As IO.StreamWriter = Nothing

        Dim pm As New ProgressMeter

        ' The progress title comes from the Application setting; when it is empty, the generic
        ' Portuguese text is shown instead.
        If AplicationName = "" Then
            AplicationName = "Processando. Aguarde..."
        Else
            AplicationName = My.Settings.Application.ToString + " processando..."
        End If

        Try

            pm.Start(AplicationName)

            ' ArrayList_Object must be an ArrayList here, or the cast fails; the limit is Count -
            ' 1, so an empty list gives a limit of -1 and the loop below writes nothing.
            pm.SetLimit(CType(ArrayList_Object, ArrayList).Count - 1)

            ' Append is False, so an existing file at FullPath is overwritten; an empty FullPath
            ' makes StreamWriter throw, which the Autodesk-only Catch does not handle.
            Writer = New IO.StreamWriter(FullPath, False, StrEncod)

            With Writer

                For Each item In ArrayList_Object

                    ' CtrlCab makes the Cab_File header line appear once, ahead of the first item;
                    ' because the check is inside the loop, an empty list produces no header even
                    ' when CreateCab is True.
                    If CreateCab = True And CtrlCab < 1 Then
                        .Write(My.Settings.Cab_File + vbCrLf)
                        CtrlCab = CtrlCab + 1
                    End If

                    ' Each item is written with ToString plus CRLF, so the last line also ends
                    ' with CRLF; for example, items "A" and "B" give "A\r\nB\r\n".
                    .Write(item.ToString + vbCrLf)
                    pm.MeterProgress()
                    System.Windows.Forms.Application.DoEvents()

                Next

                ' Setting Writer to Nothing after Close keeps the Finally block from closing it a
                ' second time on the success path.
                .Close()
                Writer = Nothing
                Result = True

            End With

        Catch e As Autodesk.AutoCAD.Runtime.Exception
            ' ErrInfo is passed ByVal, so this message is visible only inside the function, and
            ' the caller sees just the False result.
            ErrInfo = e.Message
        Finally
            ' The Finally block runs on success and on failure, so the file handle is released and
            ' the meter is stopped even when an exception passes through uncaught.
            If Writer IsNot Nothing Then Writer.Close()
            pm.Stop()
        End Try

        ' True means the whole list was written and the file closed; False means an AutoCAD
        ' runtime exception stopped the write.
        Return Result
    End Function

End Class
