' Stand-in for System.Data.OleDb.OleDbParameter and OleDbParameterCollection: values bound by position
' to the stand-in command (as OLE DB binds them), whatever their names.
Imports System.Data.Common

Namespace System.Data.OleDb

    Public NotInheritable Class OleDbParameter
        Inherits DbParameter

        Private mDbType As DbType = DbType.String
        Private mDbTypeSet As Boolean

        Public Sub New()
        End Sub

        Public Sub New(ByVal name As String, ByVal value As Object)
            ParameterName = name
            Me.Value = value
        End Sub

        Public Overrides Property DbType As DbType
            Get
                ' Only the listed type codes are inferred from the value; a Guid, a byte array or
                ' any other type reports DbType.String here, whereas the real OleDbParameter
                ' infers Guid and Binary for them.
                If Not mDbTypeSet AndAlso Value IsNot Nothing AndAlso Not IsDBNull(Value) Then
                    Select Case Type.GetTypeCode(Value.GetType())
                        Case TypeCode.Boolean : Return DbType.Boolean
                        Case TypeCode.Byte : Return DbType.Byte
                        Case TypeCode.Int16 : Return DbType.Int16
                        Case TypeCode.Int32 : Return DbType.Int32
                        Case TypeCode.Int64 : Return DbType.Int64
                        Case TypeCode.Single : Return DbType.Single
                        Case TypeCode.Double : Return DbType.Double
                        Case TypeCode.Decimal : Return DbType.Decimal
                        Case TypeCode.DateTime : Return DbType.DateTime
                    End Select
                End If
                Return mDbType
            End Get
            Set(value As DbType)
                mDbType = value
                mDbTypeSet = True
            End Set
        End Property

        Public Overrides Sub ResetDbType()
            mDbType = DbType.String
            mDbTypeSet = False
        End Sub

        Public Overrides Property Direction As ParameterDirection = ParameterDirection.Input
        Public Overrides Property IsNullable As Boolean
        Public Overrides Property ParameterName As String = ""
        Public Overrides Property Size As Integer
        Public Overrides Property SourceColumn As String = ""
        Public Overrides Property SourceColumnNullMapping As Boolean
        Public Overrides Property SourceVersion As DataRowVersion = DataRowVersion.Current
        Public Overrides Property Value As Object

    End Class

    Public NotInheritable Class OleDbParameterCollection
        Inherits DbParameterCollection

        Private ReadOnly mItems As New List(Of OleDbParameter)

        Public Overloads Function Add(ByVal value As OleDbParameter) As OleDbParameter
            ' Added without the real collection's checks: a null or a parameter already held by
            ' another collection is accepted, and an empty name stays empty instead of being given
            ' a generated ParameterX name.
            mItems.Add(value)
            Return value
        End Function

        Public Overloads Overrides Function Add(value As Object) As Integer
            mItems.Add(CType(value, OleDbParameter))
            Return mItems.Count - 1
        End Function

        Public Function AddWithValue(ByVal parameterName As String, ByVal value As Object) As OleDbParameter
            Return Add(New OleDbParameter(parameterName, value))
        End Function

        Public Overrides Sub AddRange(values As Array)
            For Each v As Object In values
                Add(v)
            Next
        End Sub

        Public Overrides Sub Clear()
            mItems.Clear()
        End Sub

        Public Overrides Function Contains(value As Object) As Boolean
            Return mItems.Contains(TryCast(value, OleDbParameter))
        End Function

        Public Overrides Function Contains(value As String) As Boolean
            Return IndexOf(value) >= 0
        End Function

        Public Overrides Sub CopyTo(array As Array, index As Integer)
            CType(mItems, ICollection).CopyTo(array, index)
        End Sub

        Public Overrides ReadOnly Property Count As Integer
            Get
                Return mItems.Count
            End Get
        End Property

        Public Overrides Function GetEnumerator() As IEnumerator
            Return mItems.GetEnumerator()
        End Function

        Public Overrides Function IndexOf(value As Object) As Integer
            Return mItems.IndexOf(TryCast(value, OleDbParameter))
        End Function

        Public Overrides Function IndexOf(parameterName As String) As Integer
            For i As Integer = 0 To mItems.Count - 1
                If String.Equals(mItems(i).ParameterName, parameterName, StringComparison.OrdinalIgnoreCase) Then Return i
            Next
            Return -1
        End Function

        Public Overrides Sub Insert(index As Integer, value As Object)
            mItems.Insert(index, CType(value, OleDbParameter))
        End Sub

        Public Overrides ReadOnly Property IsFixedSize As Boolean
            Get
                Return False
            End Get
        End Property

        Public Overrides ReadOnly Property IsReadOnly As Boolean
            Get
                Return False
            End Get
        End Property

        Public Overrides ReadOnly Property IsSynchronized As Boolean
            Get
                Return False
            End Get
        End Property

        Public Overrides Sub Remove(value As Object)
            mItems.Remove(CType(value, OleDbParameter))
        End Sub

        Public Overrides Sub RemoveAt(index As Integer)
            mItems.RemoveAt(index)
        End Sub

        Public Overrides Sub RemoveAt(parameterName As String)
            mItems.RemoveAt(IndexOf(parameterName))
        End Sub

        Public Overrides ReadOnly Property SyncRoot As Object
            Get
                Return mItems
            End Get
        End Property

        Default Public Shadows Property Item(ByVal index As Integer) As OleDbParameter
            Get
                Return mItems(index)
            End Get
            Set(value As OleDbParameter)
                mItems(index) = value
            End Set
        End Property

        Default Public Shadows Property Item(ByVal parameterName As String) As OleDbParameter
            Get
                ' An unknown name makes IndexOf return -1, so the list throws
                ' ArgumentOutOfRangeException here, where the real collection throws
                ' IndexOutOfRangeException.
                Return mItems(IndexOf(parameterName))
            End Get
            Set(value As OleDbParameter)
                mItems(IndexOf(parameterName)) = value
            End Set
        End Property

        Protected Overrides Function GetParameter(index As Integer) As DbParameter
            Return mItems(index)
        End Function

        Protected Overrides Function GetParameter(parameterName As String) As DbParameter
            Return mItems(IndexOf(parameterName))
        End Function

        Protected Overrides Sub SetParameter(index As Integer, value As DbParameter)
            mItems(index) = CType(value, OleDbParameter)
        End Sub

        Protected Overrides Sub SetParameter(parameterName As String, value As DbParameter)
            mItems(IndexOf(parameterName)) = CType(value, OleDbParameter)
        End Sub

    End Class

End Namespace
