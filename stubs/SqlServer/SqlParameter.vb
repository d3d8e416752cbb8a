' Stands in for System.Data.SqlClient.SqlParameter and SqlParameterCollection (System.Data.dll), for
' the PostgreSQL stand-in. Values reach PostgreSQL untyped (as text of unknown type, invariant
' culture), so PostgreSQL casts them to the types the statement or procedure declares: dates ISO,
' Boolean true/false, Nothing/DBNull NULL, a DataTable (a table-valued parameter) a json array of
' one object per row whose keys are its column names lower-cased.
Imports System.Globalization
Imports Npgsql
Imports NpgsqlTypes

Namespace Global.System.Data.SqlClient

    Public Class SqlParameter
        Private _TypeGiven As Boolean
        Private _SqlDbType As SqlDbType

        Public Property ParameterName As String
        Public Property Value As Object
        Public Property Direction As ParameterDirection = ParameterDirection.Input

        Public Sub New(ByVal ParameterName As String, ByVal Value As Object)
            Me.ParameterName = ParameterName
            Me.Value = Value
        End Sub

        Public Sub New(ByVal ParameterName As String, ByVal DbType As SqlDbType)
            Me.ParameterName = ParameterName
            _SqlDbType = DbType
            _TypeGiven = True
        End Sub

        Public Sub New(ByVal ParameterName As String, ByVal DbType As SqlDbType, ByVal Size As Integer)
            ' Size is dropped here, whereas SqlClient uses it to cap variable-length input values
            ' and to size output parameters.
            Me.New(ParameterName, DbType)
        End Sub

        ''' <summary>The name as PostgreSQL knows it: without @, lower-cased.</summary>
        Friend ReadOnly Property PgName As String
            Get
                Return ParameterName.TrimStart("@"c).ToLowerInvariant
            End Get
        End Property

        ''' <summary>
        ''' Every value goes out as text of unknown type, so a SqlDbType given to the constructor
        ''' never reaches PostgreSQL; SqlClient sends the declared type and converts the value to it
        ''' before sending.
        ''' </summary>
        Friend Shared Function Untyped(ByVal Value As Object) As NpgsqlParameter
            Return New NpgsqlParameter With {.NpgsqlDbType = NpgsqlDbType.Unknown, .Value = AsText(Value)}
        End Function

        Private Shared Function AsText(ByVal Value As Object) As Object
            If Value Is Nothing OrElse TypeOf Value Is DBNull Then Return DBNull.Value
            If TypeOf Value Is Boolean Then Return If(CBool(Value), "true", "false")
            If TypeOf Value Is Date Then Return CDate(Value).ToString("yyyy-MM-dd HH:mm:ss.ffffff", CultureInfo.InvariantCulture)
            If TypeOf Value Is Double Then Return CDbl(Value).ToString("R", CultureInfo.InvariantCulture)
            If TypeOf Value Is Single Then Return CSng(Value).ToString("R", CultureInfo.InvariantCulture)
            If TypeOf Value Is [Enum] Then Return Convert.ToInt64(Value).ToString(CultureInfo.InvariantCulture)
            If TypeOf Value Is Byte() Then Return "\x" & BitConverter.ToString(DirectCast(Value, Byte())).Replace("-", "")
            If TypeOf Value Is DataTable Then Return Json(DirectCast(Value, DataTable))
            Return Convert.ToString(Value, CultureInfo.InvariantCulture)
        End Function

        Private Shared Function Json(ByVal Table As DataTable) As String
            Dim Result As New Text.StringBuilder("[")
            For Each Row As DataRow In Table.Rows
                If Row.RowState = DataRowState.Deleted Then Continue For
                If Result.Length > 1 Then Result.Append(",")
                Result.Append("{")
                For Each Column As DataColumn In Table.Columns
                    If Column.Ordinal > 0 Then Result.Append(",")
                    Result.Append(JsonString(Column.ColumnName.ToLowerInvariant)).Append(":")
                    Dim Item As Object = Row(Column)
                    If TypeOf Item Is DBNull Then
                        Result.Append("null")
                    ElseIf TypeOf Item Is Boolean OrElse (Type.GetTypeCode(Item.GetType) >= TypeCode.SByte AndAlso Type.GetTypeCode(Item.GetType) <= TypeCode.Decimal) Then
                        Result.Append(AsText(Item))
                    Else
                        Result.Append(JsonString(AsText(Item)))
                    End If
                Next
                Result.Append("}")
            Next
            Return Result.Append("]").ToString
        End Function

        Private Shared Function JsonString(ByVal Value As String) As String
            Dim Result As New Text.StringBuilder("""")
            For Each C As Char In Value
                If C = """"c OrElse C = "\"c Then
                    Result.Append("\"c).Append(C)
                ElseIf AscW(C) < 32 Then
                    Result.Append("\u").Append(AscW(C).ToString("x4"))
                Else
                    Result.Append(C)
                End If
            Next
            Return Result.Append("""").ToString
        End Function

        ''' <summary>An output value as SqlClient gives it for the declared SqlDbType.</summary>
        Friend Function FromDb(ByVal Item As Object) As Object
            If Not _TypeGiven OrElse TypeOf Item Is DBNull Then Return Item
            Select Case _SqlDbType
                Case SqlDbType.Bit : Return Convert.ToBoolean(Item)
                Case SqlDbType.TinyInt : Return Convert.ToByte(Item)
                Case SqlDbType.Int : Return Convert.ToInt32(Item)
                Case SqlDbType.BigInt : Return Convert.ToInt64(Item)
                Case SqlDbType.Float : Return Convert.ToDouble(Item)
                Case SqlDbType.VarChar : Return Convert.ToString(Item, CultureInfo.InvariantCulture)
                Case Else : Return Item
            End Select
        End Function
    End Class

    Public Class SqlParameterCollection
        Friend ReadOnly Items As New List(Of SqlParameter)

        Public Function Add(ByVal ParameterName As String, ByVal DbType As SqlDbType) As SqlParameter
            Items.Add(New SqlParameter(ParameterName, DbType))
            Return Items(Items.Count - 1)
        End Function

        Public Function Add(ByVal ParameterName As String, ByVal DbType As SqlDbType, ByVal Size As Integer) As SqlParameter
            Items.Add(New SqlParameter(ParameterName, DbType, Size))
            Return Items(Items.Count - 1)
        End Function

        Public Function AddWithValue(ByVal ParameterName As String, ByVal Value As Object) As SqlParameter
            Items.Add(New SqlParameter(ParameterName, Value))
            Return Items(Items.Count - 1)
        End Function

        Public Sub AddRange(ByVal Values() As SqlParameter)
            Items.AddRange(Values)
        End Sub

        Public Sub Clear()
            Items.Clear()
        End Sub

        Default Public ReadOnly Property Item(ByVal ParameterName As String) As SqlParameter
            Get
                Dim Found = Items.Find(Function(p) String.Equals(p.ParameterName, ParameterName, StringComparison.OrdinalIgnoreCase))
                If Found Is Nothing Then Throw New IndexOutOfRangeException("An SqlParameter with ParameterName '" & ParameterName & "' is not contained by this SqlParameterCollection.")
                Return Found
            End Get
        End Property
    End Class

End Namespace
