' Stand-in for the OLE DB provider (System.Data.OleDb): this library hands the work to Npgsql on PostgreSQL.
' OleDbDataAdapter and OleDbCommandBuilder leave the table work to DbDataAdapter / DbCommandBuilder;
' the builder derives INSERT/UPDATE/DELETE with "?" placeholders from the adapter's select.
Namespace OleDb
    Public NotInheritable Class OleDbDataAdapter
        Inherits DbDataAdapter

        Public Event RowUpdating As EventHandler(Of RowUpdatingEventArgs)

        Public Sub New()
        End Sub

        Public Sub New(selectCommandText As String, selectConnection As OleDbConnection)
            SelectCommand = New OleDbCommand(selectCommandText, selectConnection)
        End Sub

        Public Shadows Property SelectCommand As OleDbCommand
            Get
                Return CType(MyBase.SelectCommand, OleDbCommand)
            End Get
            Set(value As OleDbCommand)
                MyBase.SelectCommand = value
            End Set
        End Property

        Public Shadows Property InsertCommand As OleDbCommand
            Get
                Return CType(MyBase.InsertCommand, OleDbCommand)
            End Get
            Set(value As OleDbCommand)
                MyBase.InsertCommand = value
            End Set
        End Property

        Public Shadows Property UpdateCommand As OleDbCommand
            Get
                Return CType(MyBase.UpdateCommand, OleDbCommand)
            End Get
            Set(value As OleDbCommand)
                MyBase.UpdateCommand = value
            End Set
        End Property

        Public Shadows Property DeleteCommand As OleDbCommand
            Get
                Return CType(MyBase.DeleteCommand, OleDbCommand)
            End Get
            Set(value As OleDbCommand)
                MyBase.DeleteCommand = value
            End Set
        End Property

        ''' <summary>
        ''' Only RowUpdating is raised to handlers; unlike the real OleDbDataAdapter there is no
        ''' RowUpdated event after each row is written.
        ''' </summary>
        Protected Overrides Sub OnRowUpdating(value As RowUpdatingEventArgs)
            RaiseEvent RowUpdating(Me, value)
        End Sub
    End Class

    Public NotInheritable Class OleDbCommandBuilder
        Inherits DbCommandBuilder

        Public Sub New(adapter As OleDbDataAdapter)
            DataAdapter = adapter
        End Sub

        ' The table is named schema.table: PostgreSQL refuses a database name in front of it.
        Protected Overrides Function GetSchemaTable(sourceCommand As DbCommand) As DataTable
            Dim t = MyBase.GetSchemaTable(sourceCommand)
            If t.Columns.Contains(SchemaTableOptionalColumn.BaseCatalogName) Then
                For Each r As DataRow In t.Rows
                    r(SchemaTableOptionalColumn.BaseCatalogName) = DBNull.Value
                Next
            End If
            Return t
        End Function

        Protected Overrides Sub ApplyParameterInfo(parameter As DbParameter, row As DataRow, statementType As StatementType, whereClause As Boolean)
            ' Only OleDbType is set, from the column's .NET type through ForType; the real builder
            ' takes the type from the schema's provider type and also copies precision and scale.
            CType(parameter, OleDbParameter).OleDbType = OleDbParameter.ForType(TryCast(row(SchemaTableColumn.DataType), Type))
        End Sub

        Protected Overrides Function GetParameterName(parameterOrdinal As Integer) As String
            Return "p" & parameterOrdinal
        End Function

        Protected Overrides Function GetParameterName(parameterName As String) As String
            Return "@" & parameterName
        End Function

        Protected Overrides Function GetParameterPlaceholder(parameterOrdinal As Integer) As String
            Return "?"
        End Function

        Protected Overrides Sub SetRowUpdatingHandler(adapter As DbDataAdapter)
            If adapter Is DataAdapter Then
                RemoveHandler CType(adapter, OleDbDataAdapter).RowUpdating, AddressOf OnRowUpdating
            Else
                AddHandler CType(adapter, OleDbDataAdapter).RowUpdating, AddressOf OnRowUpdating
            End If
        End Sub

        Private Sub OnRowUpdating(sender As Object, e As RowUpdatingEventArgs)
            RowUpdatingHandler(e)
        End Sub
    End Class
End Namespace
