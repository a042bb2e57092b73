Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports Application_Library
Imports Galravan.Library.Db
Imports Galravan.Library.Component
Imports System.Data.OleDb

''' <summary>
''' Form that links a radius, a level, a discharge current and an efficiency through rows of
''' APARDISTC, looking them up in both directions: from the radius in CalculaDados and from the
''' level in CalculaDados_Inverso.
''' </summary>
Friend Class frmCalculo
    Inherits System.Windows.Forms.Form

    Private LibraryConnection As LibraryConnection
    ''' <summary>
    ''' Created in the Load handler only if it is still Nothing, then used there to fill the plan
    ''' combo.
    ''' </summary>
    Private LibraryComponent As LibraryComponent

    Private Sub TXTnIVEL_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        CalculaDados_Inverso()
    End Sub


    Private Sub cmdHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdHelp.Click
        CallHelp()
    End Sub

    Private Sub cmdCalcular_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCalcular.Click
        CalculaDados()
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Dispose(True)
    End Sub

    Private Sub frmCalculo_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        lblResult.Text = ""

        ' When Initialize fails, the form is closed and disposed before any query runs, so the
        ' plan combo and the level list are never filled.
        If Initialize() = False Then
            Me.Close()
            Me.Dispose(True)
            Exit Sub
        End If

        If LibraryComponent Is Nothing Then
            LibraryComponent = New LibraryComponent
        End If

        ' The level list is filled by CalculaDados, so these items should match NIVEL values in
        ' APARDISTC.
        Dim adapter As New OleDbDataAdapter( _
           "SELECT * FROM APARGERAL WHERE ID = 0" & CStr(Application_Library.IDTactual) & "", _
           Application_Library.Conn _
        )
        Dim table As New DataTable

        adapter.Fill(table)
        ' Each plan shows NOMEPLANO and carries CODPLANO as its value.
        Me.LibraryComponent.FillCombo(Me.cboPlano, table, "NOMEPLANO", "CODPLANO", True, True)

        ' CalculaDados_Inverso compares these entries as text with NIVEL <= ?. "I" < "II" < "III"
        ' < "IV" holds as strings, and "Outro" sorts after all four because "O" > "I".
        With TXTnIVEL
            .Items.Add("I")
            .Items.Add("II")
            .Items.Add("III")
            .Items.Add("IV")
            .Items.Add("Outro")
        End With
    End Sub


    ''' <summary>
    ''' Looks up level, discharge current and efficiency from the rolling sphere radius.
    ''' </summary>
    Function CalculaDados()
        ' Only a fully empty box is caught here. Blank or non-numeric text reaches CDbl and fails
        ' inside the Try.
        If txtRaio.Text = "" Then
            MsgBox("Informe um raio válido primeiro !", MsgBoxStyle.Information, "Raio inválido")
            txtRaio.Focus()
            CalculaDados = False
            Exit Function
        End If

        Try

            Dim objTable As New DataTable
            Dim objRow As DataRow
            Dim oAdapter As New OleDbDataAdapter("Select * from APARDISTC WHERE DISTANCIA <= ? ORDER BY DISTANCIA", Application_Library.Conn)
            ' Non-numeric radius text makes CDbl throw. The Catch then returns False without any
            ' message.
            oAdapter.SelectCommand.Parameters.AddWithValue("?", CDbl(txtRaio.Text))
            oAdapter.Fill(objTable)

            ' Because of ORDER BY DISTANCIA, the last row has the largest DISTANCIA within the
            ' radius. With rows at 20, 30 and 45 and a radius of 35, the row at 30 is used.
            If objTable.Rows.Count > 0 Then

                ' Takes the last returned row whose DISTANCIA does not exceed the radius.
                objRow = objTable.Rows(objTable.Rows.Count - 1)

                If Not objRow.Item("NIVEL").ToString().Trim() = "" Then
                    TXTnIVEL.Text = objRow.Item("NIVEL").ToString()
                Else
                    TXTnIVEL.Text = "-"
                End If
                If Not objRow.Item("VALOR").ToString().Trim() = "" Then
                    txtDescarga.Text = objRow.Item("VALOR").ToString().Trim()
                Else
                    txtDescarga.Text = "-"
                End If

                If Not objRow.Item("PERC").ToString().Trim() = "" Then
                    lblResult.Text = objRow.Item("PERC").ToString()
                Else
                    lblResult.Text = "-"
                End If
            Else
                ' No row means the radius is below every DISTANCIA, so fixed defaults are shown
                ' instead.
                TXTnIVEL.Text = "I"
                txtDescarga.Text = "3"
                lblResult.Text = "98"
            End If

            ' The "-" placeholder is excluded because it cannot be converted for the power above.
            If Not (txtDescarga.Text = "") And Not (txtDescarga.Text = "-") Then
                ' The text of txtDescarga is converted to a number late-bound because Option
                ' Strict is Off. A current of 3 gives 10 × 3^0.65 ≈ 20.42 before Arredonda is
                ' applied with 2 digits. Non-numeric VALOR text throws here.
                txtEf.Text = 10 * (txtDescarga.Text ^ (0.65)) '10 x Idesc(0.65)
                txtEf.Text = CStr(Arredonda(CType(txtEf.Text, Double), CType(2, Short)))
            Else
                txtEf.Text = ""
            End If
            objTable = Nothing
            CalculaDados = True
        Catch excep As Exception
            ' Every failure returns False with no message, and any boxes already filled keep their
            ' new values.
            CalculaDados = False
        End Try
    End Function

    Function CalculaDados_Inverso()

        ' On error, CreateErr runs and the function returns Nothing instead of True or False.
        On Error GoTo Err_
        ' An empty level skips the query and still reports success.
        If TXTnIVEL.Text = "" Then
            CalculaDados_Inverso = True
            Exit Function
        End If
        Dim objTable As New DataTable
        Dim objRow As DataRow
        ' Reverse lookup fills the radius, current and efficiency from the chosen level, taking
        ' the last matching row.
        Dim oAdapter As New OleDbDataAdapter("Select * from APARDISTC WHERE NIVEL <= ? ORDER BY NIVEL, DISTANCIA", Application_Library.Conn)
        ' The level is passed as text, so "Outro" matches rows of every Roman-numeral level.
        oAdapter.SelectCommand.Parameters.AddWithValue("?", TXTnIVEL.Text)

        oAdapter.Fill(objTable)

        ' Sorting by NIVEL and then DISTANCIA makes the last row the highest level not above the
        ' chosen one, with its largest DISTANCIA.
        If objTable.Rows.Count > 0 Then
            objRow = objTable.Rows(objTable.Rows.Count - 1)

            If Not objRow.Item("DISTANCIA").ToString().Trim() = "" Then
                txtRaio.Text = objRow.Item("DISTANCIA").ToString()
            Else
                ' The radius is cleared rather than set to "-", so a later CalculaDados stops at
                ' the empty-radius prompt.
                txtRaio.Text = ""
            End If
            If Not objRow.Item("VALOR").ToString().Trim() = "" Then
                txtDescarga.Text = objRow.Item("VALOR").ToString()
            Else
                txtDescarga.Text = "-"
            End If

            If Not objRow.Item("PERC").ToString().Trim() = "" Then
                lblResult.Text = objRow.Item("PERC").ToString()
            Else
                lblResult.Text = "-"
            End If
        Else
            ' This fallback changes the level text but leaves txtRaio as it was.
            TXTnIVEL.Text = "I"
            txtDescarga.Text = "3"
            lblResult.Text = "98"
        End If

        If Not (txtDescarga.Text = "") And Not (txtDescarga.Text = "-") Then
            txtEf.Text = 10 * (txtDescarga.Text ^ (0.65)) '10 x Idesc(0.65)
            txtEf.Text = CStr(Arredonda(CType(txtEf.Text, Double), CType(2, Short)))
        Else
            txtEf.Text = ""
        End If
        objTable = Nothing

        CalculaDados_Inverso = True

Exit Function
Err_:
        ' Execution falls through to End Function after CreateErr, so the error is reported but
        ' not raised again.
        CreateErr(Err.Number, Err.Description)
    End Function

    Private Sub txtRaio_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtRaio.KeyPress
        Trata_Keypress(e, True, True, False, False, False, False)
    End Sub


    Private Sub txtRaio_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtRaio.TextChanged

    End Sub
End Class
