' Exposes AutoLISP functions that read stored project, drawing and ID values from a settings file,
' and that interpret circuit strings passed in from Lisp. The three Return_Old_ functions share
' one pattern. Each makes sure Library_Reference exists, builds the file path from its folder plus
' My.Settings.File_Dratevio, and reads one key from the "AppData" section. Each returns a single
' text atom, or an empty string on an AutoCAD runtime error. The circuit functions parse
' brace-delimited entries of the form key@text, where a phase count sits after an "F" and before
' an "N". IsCircuitAutopower separately checks a block reference's application xdata for a code
' from 60 to 90.
Imports ACadApp = Autodesk.AutoCAD.ApplicationServices.Application
Imports Autodesk.AutoCAD.Runtime
Imports Autodesk.AutoCAD.EditorInput
Imports Autodesk.AutoCAD.DatabaseServices
Imports Autodesk.AutoCAD.Geometry
Imports Dbg = System.Diagnostics.Debug
Imports System.Windows.Forms.Application
Imports DraviRa.ModFramework
Imports System.Windows.Forms
Imports System.Drawing
Imports System.Data.OleDb

Partial Public Class LibraryCad
	Implements IExtensionApplication
#Region "Declarations"
#End Region
#Region "Functions Lisp"
	<Autodesk.AutoCAD.Runtime.LispFunction("Return_Old_TactualProject")>
	Public Function Return_Old_TactualProject(Optional ByVal Rbf As ResultBuffer = Nothing) As ResultBuffer
		' Library_Reference is created lazily here because its folder is needed to locate the
		' settings file below.
		If Library_Reference Is Nothing Then Library_Reference = New LibraryReference
		Try

			Dim mResult As ResultBuffer
			Dim mVar_Project As String = ""
			' The folder and the file name are concatenated directly, with no separator added
			' between them.
			mVar_Project = Galravan_GetCfg("AppData", "AENGEPROJ", Library_Reference.Return_Old_FolderDratevio() + My.Settings.File_Dratevio)
			mResult = New ResultBuffer(New TypedValue() {New TypedValue(LispDataType.Text, mVar_Project)})
			Return mResult
		Catch ex As Autodesk.AutoCAD.Runtime.Exception
			Dim mResult As ResultBuffer
			' On an AutoCAD runtime error the caller still gets a text atom, an empty string,
			' rather than nil.
			mResult = New ResultBuffer(New TypedValue() {New TypedValue(LispDataType.Text, "")})
			Return mResult
		End Try

	End Function
	<Autodesk.AutoCAD.Runtime.LispFunction("Return_Old_TactualDrawing")>
	Public Function Return_Old_TactualDrawing(Optional ByVal Rbf As ResultBuffer = Nothing) As ResultBuffer
		If Library_Reference Is Nothing Then Library_Reference = New LibraryReference
		Try

			Dim mResult As ResultBuffer
			Dim mVar_Drawing As String = ""
			' Same lookup as the project value, with key AENGEDWG.
			mVar_Drawing = Galravan_GetCfg("AppData", "AENGEDWG", Library_Reference.Return_Old_FolderDratevio() + My.Settings.File_Dratevio)
			mResult = New ResultBuffer(New TypedValue() {New TypedValue(LispDataType.Text, mVar_Drawing)})
			Return mResult
		Catch ex As Autodesk.AutoCAD.Runtime.Exception
			Dim mResult As ResultBuffer
			mResult = New ResultBuffer(New TypedValue() {New TypedValue(LispDataType.Text, "")})
			Return mResult
		End Try
	End Function
	<Autodesk.AutoCAD.Runtime.LispFunction("Return_Old_TactualID")>
	Public Function Return_Old_TactualID(Optional ByVal Rbf As ResultBuffer = Nothing) As ResultBuffer
		If Library_Reference Is Nothing Then Library_Reference = New LibraryReference
		Try

			Dim mResult As ResultBuffer
			Dim mVar_DwgId As String = ""
			' Same lookup as the project value, with key AENGEPROJID.
			mVar_DwgId = Galravan_GetCfg("AppData", "AENGEPROJID", Library_Reference.Return_Old_FolderDratevio() + My.Settings.File_Dratevio)
			mResult = New ResultBuffer(New TypedValue() {New TypedValue(LispDataType.Text, mVar_DwgId)})
			Return mResult
		Catch ex As Autodesk.AutoCAD.Runtime.Exception
			Dim mResult As ResultBuffer
			mResult = New ResultBuffer(New TypedValue() {New TypedValue(LispDataType.Text, "")})
			Return mResult
		End Try

	End Function

	''' <summary>
	''' Returns False when the entity is not a block reference, has no xdata under the application
	''' name, or holds a code that is not a number from 60 to 90 inclusive. Otherwise it returns
	''' True, or the xdata ResultBuffer itself when TypeReturn is "xdata". Any other TypeReturn
	''' falls through to False, and an AutoCAD runtime error yields Nothing.
	''' </summary>
	Public Function IsCircuitAutopower(ByVal Entity As Object, Optional ByVal TypeReturn As String = "boolean")
		Try
			If TypeOf Entity Is BlockReference Then
				Dim ConteudoXdata = Entity.GetXDataForApplication(My.Settings.FolderApp_Name.ToString)
				If ConteudoXdata Is Nothing Then Return False

				' Element 0 of the xdata is the registered application name, so the code is read
				' from element 1; for example "75" passes, while "59" or "91" fails.
				Dim ValueXData = CType(ConteudoXdata.asarray(), TypedValue())(1).Value.ToString()
				If Not IsNumeric(ValueXData) Then Return False
				If Int32.Parse(ValueXData) < 60 Or Int32.Parse(ValueXData) > 90 Then Return False
				Select Case TypeReturn
					Case "boolean"
						Return True
					Case "xdata"
						Return ConteudoXdata
				End Select

			End If
			Return False
		Catch ex As Autodesk.AutoCAD.Runtime.Exception
			Return Nothing
		End Try
	End Function

	<Autodesk.AutoCAD.Runtime.LispFunction("GetSum_FaseCircuito")>
	Public Function GetSum_FaseCircuito(ByVal rbf As ResultBuffer) As ResultBuffer
		Dim rb As New ResultBuffer
		Dim i As Int16 = 0
		Try
			' A missing or empty argument returns Nothing, which Lisp sees as nil.
			If rbf Is Nothing OrElse rbf.AsArray.Count <= 0 Then
				Return Nothing
			Else

				Dim v As String = CStr(rbf.AsArray()(0).Value)
				' Splitting on "}" leaves a leading "{" on each entry and an empty trailing piece;
				' the Replace removes the brace and the empty check skips that piece.
				Dim arr = v.Split("}"c)
				rb.Add(New TypedValue(LispDataType.ListBegin))
				For Each s In arr
					Dim str = s.ToString.Replace("{", "").Replace("}", "")
					' i is reset for each entry so that each list element is that entry's own
					' digit sum.
					i = 0
					If str.ToString <> "" Then
						Dim strSplited = str.ToString.Split("@"c)
						If strSplited(1) IsNot Nothing Then
							Dim strConsoma = strSplited(1).ToString     '   PA1N2F1-45(45)
							' Each digit character is added on its own rather than read as a whole
							' number, so "PA1N2F1-45(45)" sums 1+2+1+4+5+4+5 = 22. The input
							' "{H1@PA1N2F1}{H2@N0F3}" yields the list (4 3).
							For Each subs In strConsoma
								If IsNumeric(subs) Then
									i += Int16.Parse(subs)
								End If
							Next
						End If
						rb.Add(New TypedValue(LispDataType.Int16, i))
					End If
				Next s
				rb.Add(New TypedValue(LispDataType.ListEnd))
				Return rb
			End If
		Catch ex As Autodesk.AutoCAD.Runtime.Exception
			Me.LibraryError.CreateErrorGalravan(Err, "Erro ao validar as informações de SomaF de circuitos in Code.", False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "LibraryCad007",,,,)
			Return Nothing
		End Try
	End Function

	<Autodesk.AutoCAD.Runtime.LispFunction("ExistsNeutro")>
	Public Function ExistsNeutro(ByVal rbf As ResultBuffer) As ResultBuffer
		Dim rb As New ResultBuffer
		Dim blNeutro = "T"
		Dim valuePhase As New ArrayList
		Dim ObjetoSelecionado = ""
		Dim i As Int16 = 0

		Try

			' The first non-marker atom is the key to match. A later atom is kept only when its
			' text before the first "@" equals that key, so an empty key keeps nothing.
			For Each rbe In rbf.AsArray
				If rbe.TypeCode <> LispDataType.ListBegin And rbe.TypeCode <> LispDataType.ListEnd Then
					If i = 0 Then
						ObjetoSelecionado = rbe.Value.ToString
						i += 1
					Else
						If ObjetoSelecionado <> "" Then

							If rbe.Value.ToString.Split("@"c)(0) = ObjetoSelecionado Then
								valuePhase.Add(rbe.Value.ToString)
							End If
						End If
					End If
				End If
			Next

			For Each s In valuePhase
				' The count is read after "@", before the first "N" and after the first "F". For
				' example, "H1@F2N1" gives "F2" and then 2.
				Dim str = s.ToString.Split("@"c)(1).ToString.Split("N"c)(0).ToString.Split("F"c)
				If IsNumeric(str(1).ToString) Then
					Dim phases = s.ToString.Split("@"c)(1).ToString.Split("N"c)(0).ToString.Split("F"c)
					If Int16.Parse(phases(1).ToString) > 0 Then
						' The result starts as "T" and becomes "F" at the first matching entry
						' whose count is above zero, so having no matches also returns "T".
						blNeutro = "F"
						Exit For
					End If
				End If
			Next
			rb.Add(New TypedValue(LispDataType.Text, blNeutro))
			Return rb

		Catch ex As Autodesk.AutoCAD.Runtime.Exception
			Me.LibraryError.CreateErrorGalravan(Err, "Error getlist for class ExistNeutro - Lisp function - " & ex.Message(), False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "LibraryCad008",,,,)
			Return Nothing
		End Try

	End Function


	<Autodesk.AutoCAD.Runtime.LispFunction("ExistsNeutro_Handle")>
	Public Function ExistsNeutro_Handle(ByVal rbf As ResultBuffer) As ResultBuffer
		Dim rb As New ResultBuffer
		Dim ExistNeutro = "F"
		Dim circObject = ""
		Dim h2ObjHandle = ""
		Dim i As Int16 = 0
		Try

			' Only the first two non-marker atoms are read, the circuit string and then the handle
			' string; any further atoms are ignored.
			For Each rbe In rbf.AsArray
				If rbe.TypeCode <> LispDataType.ListBegin And rbe.TypeCode <> LispDataType.ListEnd Then
					Select Case i
						Case 0
							circObject = rbe.Value.ToString
							i += 1
						Case 1
							h2ObjHandle = rbe.Value.ToString
							i += 1
					End Select
				End If
			Next

			Dim arrh1Splited = h2ObjHandle.Replace("{", "").Split("}"c)
			Dim arrCircObject = circObject.Replace("{", "").Split("}"c)

			' Element 0 is the circuit object and element 1 the handle to look for. Elements from
			' 2 onward are paired by position with the handle entries.
			Dim CircleObject = arrCircObject(0)
			Dim h1_ObjCircHandle = arrCircObject(1)
			i = 0
			For Each rbOBJECT_H1 In arrh1Splited
				If rbOBJECT_H1.ToString <> "" Then
					If h1_ObjCircHandle = rbOBJECT_H1.ToString.Split("@"c)(0).Trim Then
						Dim phases = rbOBJECT_H1.ToString.Split("@"c)(1).ToString.Split("N"c)(0).ToString.Split("F"c)
						If IsNumeric(phases(1).ToString) Then
							Dim valueCountPhase = rbOBJECT_H1.ToString.Split("@"c)(1).ToString.Split("N"c)(0).ToString.Split("F"c)
							' Handle entry i is checked against circuit element i+2, which is why
							' i advances for every entry, empty ones included. For example,
							' circuit "{C1}{H1}{C1}" with handles "{H1@F2N0}" matches at i = 0
							' with count 2; element 2 is "C1", so the result is "T".
							If Int16.Parse(valueCountPhase(1).ToString) > 0 And arrCircObject(i + 2) = CircleObject Then
								ExistNeutro = "T"
								Exit For
							End If
						End If
					End If
				End If
				i += 1
			Next

			' The result remains "F" unless such a match was found.
			rb.Add(New TypedValue(LispDataType.Text, ExistNeutro))
			Return rb

		Catch ex As Autodesk.AutoCAD.Runtime.Exception
			Me.LibraryError.CreateErrorGalravan(Err, "Error getlist for class ExistNeutro with handle  - Lisp function - " & ex.Message(), False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "LibraryCad017",,,,)
			Return Nothing
		End Try

	End Function
#End Region


End Class
