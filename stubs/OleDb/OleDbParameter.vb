' Stand-in for the OLE DB provider (System.Data.OleDb): this library hands the work to Npgsql on PostgreSQL.
' OleDbParameter keeps the designer's OLE DB type; on execution its value is converted to that type
' ("" -> NULL for numbers and dates, "1"/"0"/"True" -> boolean, text from numbers) and bound positionally.
Imports Npgsql
Imports NpgsqlTypes

Namespace OleDb
    ' The OLE DB type codes (same numbers as System.Data.OleDb.OleDbType).
    Public Enum OleDbType
        Empty = 0
        SmallInt = 2
        [Integer] = 3
        [Single] = 4
        [Double] = 5
        Currency = 6
        [Date] = 7
        BSTR = 8
        [Boolean] = 11
        [Variant] = 12
        [Decimal] = 14
        TinyInt = 16
        UnsignedTinyInt = 17
        UnsignedSmallInt = 18
        UnsignedInt = 19
        BigInt = 20
        UnsignedBigInt = 21
        Guid = 72
        Binary = 128
        [Char] = 129
        WChar = 130
        Numeric = 131
        DBDate = 133
        DBTime = 134
        DBTimeStamp = 135
        VarChar = 200
        LongVarChar = 201
        VarWChar = 202
        LongVarWChar = 203
        VarBinary = 204
        LongVarBinary = 205
    End Enum

    Public NotInheritable Class OleDbParameter
        Inherits DbParameter

        Private _type As OleDbType = OleDbType.VarWChar
        Private _typeSet As Boolean
        Private _name As String = "", _source As String = ""

        Public Sub New()
        End Sub

        Public Sub New(name As String, dataType As OleDbType)
            ParameterName = name : OleDbType = dataType
        End Sub

        Public Sub New(name As String, dataType As OleDbType, size As Integer, sourceColumn As String)
            Me.New(name, dataType)
            Me.Size = size : Me.SourceColumn = sourceColumn
        End Sub

        Public Sub New(parameterName As String, dbType As OleDbType, size As Integer, direction As ParameterDirection,
                       isNullable As Boolean, precision As Byte, scale As Byte, sourceColumn As String,
                       sourceVersion As DataRowVersion, value As Object)
            ' Precision and scale are accepted but never stored here, unlike the real
            ' OleDbParameter, which keeps both.
            Me.New(parameterName, dbType, size, sourceColumn)
            Me.Direction = direction : Me.IsNullable = isNullable
            Me.SourceVersion = sourceVersion : Me.Value = value
        End Sub

        Public Property OleDbType As OleDbType
            Get
                Return _type
            End Get
            Set(value As OleDbType)
                _type = value : _typeSet = True
            End Set
        End Property

        Public Overrides Property DbType As DbType
            Get
                Select Case _type
                    Case OleDbType.BigInt : Return DbType.Int64
                    Case OleDbType.Integer : Return DbType.Int32
                    Case OleDbType.SmallInt : Return DbType.Int16
                    Case OleDbType.UnsignedTinyInt : Return DbType.Byte
                    Case OleDbType.Boolean : Return DbType.Boolean
                    Case OleDbType.Currency : Return DbType.Currency
                    Case OleDbType.Numeric, OleDbType.Decimal : Return DbType.Decimal
                    Case OleDbType.Double : Return DbType.Double
                    Case OleDbType.Single : Return DbType.Single
                    Case OleDbType.Date, OleDbType.DBDate, OleDbType.DBTimeStamp : Return DbType.DateTime
                    Case OleDbType.Binary, OleDbType.VarBinary, OleDbType.LongVarBinary : Return DbType.Binary
                    Case OleDbType.Guid : Return DbType.Guid
                    Case OleDbType.Char, OleDbType.VarChar, OleDbType.LongVarChar : Return DbType.AnsiString
                    ' Types with no case here, e.g. TinyInt, UnsignedInt, DBTime, Variant or
                    ' WChar, read back as DbType.String; the real OleDbParameter gives SByte,
                    ' UInt32, Time, Object and StringFixedLength for them.
                    Case Else : Return DbType.String
                End Select
            End Get
            Set(value As DbType)
                Select Case value
                    Case DbType.Int64 : OleDbType = OleDbType.BigInt
                    Case DbType.Int32 : OleDbType = OleDbType.Integer
                    Case DbType.Int16 : OleDbType = OleDbType.SmallInt
                    Case DbType.Byte : OleDbType = OleDbType.UnsignedTinyInt
                    Case DbType.Boolean : OleDbType = OleDbType.Boolean
                    Case DbType.Currency : OleDbType = OleDbType.Currency
                    ' DbType.Decimal turns into Numeric here, where the real OleDbParameter picks
                    ' OleDbType.Decimal.
                    Case DbType.Decimal, DbType.VarNumeric : OleDbType = OleDbType.Numeric
                    Case DbType.Double : OleDbType = OleDbType.Double
                    Case DbType.Single : OleDbType = OleDbType.Single
                    Case DbType.Date : OleDbType = OleDbType.DBDate
                    Case DbType.DateTime, DbType.DateTime2 : OleDbType = OleDbType.DBTimeStamp
                    Case DbType.Binary : OleDbType = OleDbType.VarBinary
                    Case DbType.Guid : OleDbType = OleDbType.Guid
                    Case DbType.AnsiString, DbType.AnsiStringFixedLength : OleDbType = OleDbType.VarChar
                    ' Any other DbType, e.g. SByte, UInt32, Time, Object or StringFixedLength,
                    ' becomes VarWChar here, while the real class maps each to its own OLE DB
                    ' type.
                    Case Else : OleDbType = OleDbType.VarWChar
                End Select
            End Set
        End Property

        Public Overrides Sub ResetDbType()
            _type = OleDbType.VarWChar : _typeSet = False
        End Sub

        Public Overrides Property ParameterName As String
            Get
                Return _name
            End Get
            Set(value As String)
                _name = If(value, "")
            End Set
        End Property

        Public Overrides Property SourceColumn As String
            Get
                Return _source
            End Get
            Set(value As String)
                _source = If(value, "")
            End Set
        End Property

        Public Overrides Property Direction As ParameterDirection = ParameterDirection.Input
        Public Overrides Property IsNullable As Boolean
        Public Overrides Property Size As Integer
        Public Overrides Property SourceColumnNullMapping As Boolean
        Public Overrides Property SourceVersion As DataRowVersion = DataRowVersion.Current
        Public Overrides Property Value As Object

        ' The parameter as Npgsql takes it: unnamed (positional, $n), typed and converted when a type was given.
        Friend Function ToNpgsql() As NpgsqlParameter
            Dim p As New NpgsqlParameter()
            If _typeSet Then
                p.NpgsqlDbType = PgType(_type)
                p.Value = Convert(Value, _type)
            Else
                p.Value = If(Value Is Nothing, DBNull.Value, Value)
            End If
            Return p
        End Function

        Private Shared Function PgType(t As OleDbType) As NpgsqlDbType
            Select Case t
                Case OleDbType.BigInt, OleDbType.UnsignedInt, OleDbType.UnsignedBigInt : Return NpgsqlDbType.Bigint
                Case OleDbType.Integer, OleDbType.UnsignedSmallInt : Return NpgsqlDbType.Integer
                Case OleDbType.SmallInt, OleDbType.TinyInt, OleDbType.UnsignedTinyInt : Return NpgsqlDbType.Smallint
                Case OleDbType.Currency, OleDbType.Numeric, OleDbType.Decimal : Return NpgsqlDbType.Numeric
                Case OleDbType.Double : Return NpgsqlDbType.Double
                Case OleDbType.Single : Return NpgsqlDbType.Real
                Case OleDbType.Boolean : Return NpgsqlDbType.Boolean
                Case OleDbType.Date, OleDbType.DBTimeStamp : Return NpgsqlDbType.Timestamp
                Case OleDbType.DBDate : Return NpgsqlDbType.Date
                Case OleDbType.Binary, OleDbType.VarBinary, OleDbType.LongVarBinary : Return NpgsqlDbType.Bytea
                Case OleDbType.Guid : Return NpgsqlDbType.Uuid
                Case Else : Return NpgsqlDbType.Text
            End Select
        End Function

        ' WinForms code often puts text into numeric columns: convert the value to the parameter's type.
        Private Shared Function Convert(v As Object, t As OleDbType) As Object
            If v Is Nothing OrElse TypeOf v Is DBNull Then Return DBNull.Value
            Dim inv = CultureInfo.InvariantCulture
            Dim s = TryCast(v, String)
            Select Case PgType(t)
                Case NpgsqlDbType.Text
                    Return If(s, System.Convert.ToString(v, inv))
                Case NpgsqlDbType.Boolean
                    If s Is Nothing Then Return System.Convert.ToBoolean(v)
                    s = s.Trim().ToLowerInvariant()
                    ' A blank string binds as NULL, and text that is neither a number nor true, t,
                    ' y or yes, such as "abc", binds as False; the real OleDbParameter fails to
                    ' convert such strings instead.
                    If s = "" Then Return DBNull.Value
                    Dim d As Double
                    If Double.TryParse(s, NumberStyles.Any, inv, d) Then Return d <> 0
                    Return s = "true" OrElse s = "t" OrElse s = "y" OrElse s = "yes"
                Case NpgsqlDbType.Timestamp, NpgsqlDbType.Date
                    If s Is Nothing Then Return v
                    ' A blank string binds as NULL here rather than failing the conversion as the
                    ' real OleDbParameter does.
                    If s.Trim() = "" Then Return DBNull.Value
                    Return DateTime.Parse(s, inv)
                Case NpgsqlDbType.Bytea, NpgsqlDbType.Uuid
                    Return v
            End Select
            ' numbers
            If s IsNot Nothing Then
                ' A blank string binds as NULL for every numeric type here, where the real
                ' OleDbParameter reports a failed conversion from String.
                If s.Trim() = "" Then Return DBNull.Value
                v = Decimal.Parse(s, NumberStyles.Any, inv)
            ElseIf TypeOf v Is Boolean Then
                v = If(CBool(v), 1, 0)
            End If
            Select Case PgType(t)
                Case NpgsqlDbType.Bigint : Return System.Convert.ToInt64(v)
                Case NpgsqlDbType.Integer : Return System.Convert.ToInt32(v)
                Case NpgsqlDbType.Smallint : Return System.Convert.ToInt16(v)
                Case NpgsqlDbType.Double : Return System.Convert.ToDouble(v)
                Case NpgsqlDbType.Real : Return System.Convert.ToSingle(v)
                Case Else : Return System.Convert.ToDecimal(v)
            End Select
        End Function

        ' The OLE DB type for a column of this .NET type (used by OleDbCommandBuilder).
        Friend Shared Function ForType(t As Type) As OleDbType
            Select Case If(t Is Nothing, "", t.Name)
                Case "Int64" : Return OleDbType.BigInt
                Case "Int32" : Return OleDbType.Integer
                Case "Int16", "Byte" : Return OleDbType.SmallInt
                Case "Boolean" : Return OleDbType.Boolean
                Case "Decimal" : Return OleDbType.Numeric
                Case "Double" : Return OleDbType.Double
                Case "Single" : Return OleDbType.Single
                Case "DateTime" : Return OleDbType.DBTimeStamp
                Case "Byte[]" : Return OleDbType.VarBinary
                Case "Guid" : Return OleDbType.Guid
                Case Else : Return OleDbType.VarWChar
            End Select
        End Function
    End Class

    Public NotInheritable Class OleDbParameterCollection
        Inherits DbParameterCollection

        Private ReadOnly _list As New List(Of OleDbParameter)

        Public Overloads Function Add(value As OleDbParameter) As OleDbParameter
            ' Nothing, or a parameter already held by another collection, is added without any
            ' check, while the real Add throws ArgumentNullException or ArgumentException for
            ' these.
            _list.Add(value)
            Return value
        End Function

        Public Overloads Function Add(name As String, dataType As OleDbType) As OleDbParameter
            Return Add(New OleDbParameter(name, dataType))
        End Function

        Public Overrides Function Add(value As Object) As Integer
            Add(CType(value, OleDbParameter))
            Return _list.Count - 1
        End Function

        Public Overloads Sub AddRange(values As OleDbParameter())
            _list.AddRange(values)
        End Sub

        Public Overrides Sub AddRange(values As Array)
            For Each v In values
                Add(CType(v, OleDbParameter))
            Next
        End Sub

        Default Public Shadows Property Item(index As Integer) As OleDbParameter
            Get
                Return _list(index)
            End Get
            Set(value As OleDbParameter)
                _list(index) = value
            End Set
        End Property

        Default Public Shadows Property Item(name As String) As OleDbParameter
            Get
                ' A name not in the list makes IndexOf return -1, so List throws
                ' ArgumentOutOfRangeException here; the real collection throws
                ' IndexOutOfRangeException naming the parameter.
                Return _list(IndexOf(name))
            End Get
            Set(value As OleDbParameter)
                _list(IndexOf(name)) = value
            End Set
        End Property

        Public Overrides ReadOnly Property Count As Integer
            Get
                Return _list.Count
            End Get
        End Property

        Public Overrides ReadOnly Property SyncRoot As Object
            Get
                Return _list
            End Get
        End Property

        Public Overrides Sub Clear()
            _list.Clear()
        End Sub

        Public Overrides Function Contains(value As Object) As Boolean
            Return _list.Contains(TryCast(value, OleDbParameter))
        End Function

        Public Overrides Function Contains(value As String) As Boolean
            Return IndexOf(value) >= 0
        End Function

        Public Overrides Sub CopyTo(array As Array, index As Integer)
            CType(_list, ICollection).CopyTo(array, index)
        End Sub

        Public Overrides Function GetEnumerator() As IEnumerator
            Return _list.GetEnumerator()
        End Function

        Public Overrides Function IndexOf(value As Object) As Integer
            Return _list.IndexOf(TryCast(value, OleDbParameter))
        End Function

        Public Overrides Function IndexOf(parameterName As String) As Integer
            Return _list.FindIndex(Function(p) String.Equals(p.ParameterName, parameterName, StringComparison.OrdinalIgnoreCase))
        End Function

        Public Overrides Sub Insert(index As Integer, value As Object)
            _list.Insert(index, CType(value, OleDbParameter))
        End Sub

        Public Overrides Sub Remove(value As Object)
            _list.Remove(CType(value, OleDbParameter))
        End Sub

        Public Overrides Sub RemoveAt(index As Integer)
            _list.RemoveAt(index)
        End Sub

        Public Overrides Sub RemoveAt(parameterName As String)
            _list.RemoveAt(IndexOf(parameterName))
        End Sub

        Protected Overrides Function GetParameter(index As Integer) As DbParameter
            Return _list(index)
        End Function

        Protected Overrides Function GetParameter(parameterName As String) As DbParameter
            Return _list(IndexOf(parameterName))
        End Function

        Protected Overrides Sub SetParameter(index As Integer, value As DbParameter)
            _list(index) = CType(value, OleDbParameter)
        End Sub

        Protected Overrides Sub SetParameter(parameterName As String, value As DbParameter)
            _list(IndexOf(parameterName)) = CType(value, OleDbParameter)
        End Sub
    End Class
End Namespace
