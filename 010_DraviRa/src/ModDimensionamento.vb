''' <summary>
''' Rotinas do cálculo de dimensionamento chamadas por frmDimensIni, frmDimens e frmDimension.
''' </summary>
Module ModDimensionamento
    ' Cálculo de dimensionamento: rotinas ainda não escritas (issue 13).
    Private Const NotWritten As String = "Rotina de dimensionamento ainda não escrita."

    Public Function LoadDimensData(ParamArray Args() As Object) As Object
        Throw New NotImplementedException(NotWritten)
    End Function
    Public Function ZeraResultados(ParamArray Args() As Object) As Object
        Throw New NotImplementedException(NotWritten)
    End Function
    Public Function BalanceamentoFases(ParamArray Args() As Object) As Object
        Throw New NotImplementedException(NotWritten)
    End Function
    Public Function CalculoQuadrosAgrupados(ParamArray Args() As Object) As Object
        Throw New NotImplementedException(NotWritten)
    End Function
    Public Function CalculaConcessionaria(ParamArray Args() As Object) As Object
        Throw New NotImplementedException(NotWritten)
    End Function
    Public Function BuscaGravaSecao(ParamArray Args() As Object) As Object
        Throw New NotImplementedException(NotWritten)
    End Function
    Public Function BuscaDescEle(ParamArray Args() As Object) As Object
        Throw New NotImplementedException(NotWritten)
    End Function
    Public Function GravaSecaoMinima(ParamArray Args() As Object) As Object
        Throw New NotImplementedException(NotWritten)
    End Function
    Public Function GravaCriterioSecao(ParamArray Args() As Object) As Object
        Throw New NotImplementedException(NotWritten)
    End Function
    Public Function GravaProtecaoFatorIN(ParamArray Args() As Object) As Object
        Throw New NotImplementedException(NotWritten)
    End Function
    Public Function GravaCircuitoNulo(ParamArray Args() As Object) As Object
        Throw New NotImplementedException(NotWritten)
    End Function
    Public Function GravaDemanda(ParamArray Args() As Object) As Object
        Throw New NotImplementedException(NotWritten)
    End Function
    Public Function GravaFatorPot(ParamArray Args() As Object) As Object
        Throw New NotImplementedException(NotWritten)
    End Function
    Public Function GravaQTMax(ParamArray Args() As Object) As Object
        Throw New NotImplementedException(NotWritten)
    End Function
    Public Function GravaValoresDefault(ParamArray Args() As Object) As Object
        Throw New NotImplementedException(NotWritten)
    End Function
    Public Function GravaManeira(ParamArray Args() As Object) As Object
        Throw New NotImplementedException(NotWritten)
    End Function
    Public Function GravaResultados(ParamArray Args() As Object) As Object
        Throw New NotImplementedException(NotWritten)
    End Function
    Public Function CriaNroXSecao(ParamArray Args() As Object) As Object
        Throw New NotImplementedException(NotWritten)
    End Function
    Public Function VerEsqSoma(ParamArray Args() As Object) As Object
        Throw New NotImplementedException(NotWritten)
    End Function
    Public Function VerificaTabCir(ParamArray Args() As Object) As Object
        Throw New NotImplementedException(NotWritten)
    End Function
    Public Function VerificaTabEsq(ParamArray Args() As Object) As Object
        Throw New NotImplementedException(NotWritten)
    End Function
    Public Function VerificaTabPVal(ParamArray Args() As Object) As Object
        Throw New NotImplementedException(NotWritten)
    End Function
    Public Function VerNroCondCarreg(ParamArray Args() As Object) As Object
        Throw New NotImplementedException(NotWritten)
    End Function
    Public Function CalculaIp(ParamArray Args() As Object) As Object
        Throw New NotImplementedException(NotWritten)
    End Function
    Public Function CalculaFuncTemp(ParamArray Args() As Object) As Object
        Throw New NotImplementedException(NotWritten)
    End Function
    Public Function CalculaFuncResistTerm(ParamArray Args() As Object) As Object
        Throw New NotImplementedException(NotWritten)
    End Function
    Public Function CalculaFuncAgrup(ParamArray Args() As Object) As Object
        Throw New NotImplementedException(NotWritten)
    End Function
    Public Function CalculaSecao(ParamArray Args() As Object) As Object
        Throw New NotImplementedException(NotWritten)
    End Function
    Public Function ComparaQuedaTensao(ParamArray Args() As Object) As Object
        Throw New NotImplementedException(NotWritten)
    End Function
    Public Function ComparaSobrecarga(ParamArray Args() As Object) As Object
        Throw New NotImplementedException(NotWritten)
    End Function
    Public Function ComparaCurtoCircuito(ParamArray Args() As Object) As Object
        Throw New NotImplementedException(NotWritten)
    End Function
    Public Function ComparaContatosIndiretos(ParamArray Args() As Object) As Object
        Throw New NotImplementedException(NotWritten)
    End Function

End Module
