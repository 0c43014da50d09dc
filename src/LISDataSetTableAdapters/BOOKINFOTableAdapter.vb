' Loads and saves the rows of the BOOKINFO database table through a typed data table, using one
' SqlDataAdapter whose delete, insert and update commands are built on first use. The adapter, the
' connection and the command array are all created lazily by their property getters, and each Init
' method reads the Connection property, so building any of them can also build the default
' connection. Assigning Connection or Transaction pushes the new value into every command that
' exists, creating them first if needed. Fill and GetData run the single SELECT held in the
' command array, and the Update overloads send changed rows back through the adapter's commands.
Imports System.ComponentModel
Imports System.Data.SqlClient

Namespace LISDataSetTableAdapters

    <DesignerCategory("code"), _
     ToolboxItem(True), _
     DataObject(True), _
     Designer("Microsoft.VSDesigner.DataSource.Design.TableAdapterDesigner, Microsoft.VSDesigner, Version=10.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a"), _
     System.ComponentModel.Design.HelpKeyword("vs.data.TableAdapter")> _
    Public Class BOOKINFOTableAdapter
        Inherits Component

        ''' <summary>
        ''' Stays Nothing until the Adapter property is first read, which builds it together with
        ''' its three write commands.
        ''' </summary>
        Private WithEvents _adapter As SqlDataAdapter

        Private _connection As SqlConnection

        Private _transaction As SqlTransaction

        ''' <summary>
        ''' Holds the read queries. Only index 0, the unfiltered SELECT, is ever created.
        ''' </summary>
        Private _commandCollection() As SqlCommand

        ''' <summary>
        ''' Starts as True because the constructor sets it, so by default Fill empties the target
        ''' table first.
        ''' </summary>
        Private _clearBeforeFill As Boolean

        <DebuggerNonUserCode(), _
         System.CodeDom.Compiler.GeneratedCode("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Public Sub New()
            MyBase.New()
            ' Goes through the property, so the backing field is already True before any caller
            ' can read it.
            Me.ClearBeforeFill = True
        End Sub

        <DebuggerNonUserCode(), _
         System.CodeDom.Compiler.GeneratedCode("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Protected Friend ReadOnly Property Adapter() As SqlDataAdapter
            Get
                ' Lazy creation means the write commands are built on first access. Fill, Update
                ' and the Connection and Transaction setters all reach them this way.
                If (Me._adapter Is Nothing) Then
                    Me.InitAdapter()
                End If
                Return Me._adapter
            End Get
        End Property

        <DebuggerNonUserCode(), _
         System.CodeDom.Compiler.GeneratedCode("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Friend Property Connection() As SqlConnection
            Get
                If (Me._connection Is Nothing) Then
                    Me.InitConnection()
                End If
                Return Me._connection
            End Get
            Set(ByVal value As SqlConnection)
                ' The field must be set before Adapter is touched. If the adapter is still
                ' unbuilt, InitAdapter reads Connection, so it picks up this new value instead of
                ' creating a default one.
                Me._connection = value
                If (Not (Me.Adapter.InsertCommand) Is Nothing) Then
                    Me.Adapter.InsertCommand.Connection = value
                End If
                If (Not (Me.Adapter.DeleteCommand) Is Nothing) Then
                    Me.Adapter.DeleteCommand.Connection = value
                End If
                If (Not (Me.Adapter.UpdateCommand) Is Nothing) Then
                    Me.Adapter.UpdateCommand.Connection = value
                End If
                Dim i As Integer = 0
                ' Reading CommandCollection here builds the SELECT command if it does not exist
                ' yet, so the read query also ends up on the new connection.
                Do While (i < Me.CommandCollection.Length)
                    If (Not (Me.CommandCollection(i)) Is Nothing) Then
                        Me.CommandCollection(i).Connection = value
                    End If
                    i = (i + 1)
                Loop
            End Set
        End Property

        <DebuggerNonUserCode(), _
         System.CodeDom.Compiler.GeneratedCode("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Friend Property Transaction() As SqlTransaction
            Get
                Return Me._transaction
            End Get
            Set(ByVal value As SqlTransaction)
                Me._transaction = value
                Dim i As Integer = 0
                ' Every command in the array and every write command is given the same
                ' transaction. SqlClient expects a command to carry the transaction of the
                ' connection it runs on.
                Do While (i < Me.CommandCollection.Length)
                    Me.CommandCollection(i).Transaction = Me._transaction
                    i = (i + 1)
                Loop
                ' The Adapter getter never returns Nothing, so this test reduces to the command
                ' checks. Reading Adapter here creates the adapter if it does not exist yet.
                If ((Not (Me.Adapter) Is Nothing) AndAlso (Not (Me.Adapter.DeleteCommand) Is Nothing)) Then
                    Me.Adapter.DeleteCommand.Transaction = Me._transaction
                End If
                If ((Not (Me.Adapter) Is Nothing) AndAlso (Not (Me.Adapter.InsertCommand) Is Nothing)) Then
                    Me.Adapter.InsertCommand.Transaction = Me._transaction
                End If
                If ((Not (Me.Adapter) Is Nothing) AndAlso (Not (Me.Adapter.UpdateCommand) Is Nothing)) Then
                    Me.Adapter.UpdateCommand.Transaction = Me._transaction
                End If
            End Set
        End Property

        <DebuggerNonUserCode(), _
         System.CodeDom.Compiler.GeneratedCode("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Protected ReadOnly Property CommandCollection() As SqlCommand()
            Get
                If (Me._commandCollection Is Nothing) Then
                    Me.InitCommandCollection()
                End If
                Return Me._commandCollection
            End Get
        End Property

        <DebuggerNonUserCode(), _
         System.CodeDom.Compiler.GeneratedCode("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Public Property ClearBeforeFill() As Boolean
            Get
                Return Me._clearBeforeFill
            End Get
            Set(ByVal value As Boolean)
                Me._clearBeforeFill = value
            End Set
        End Property

        <DebuggerNonUserCode(), _
         System.CodeDom.Compiler.GeneratedCode("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Private Sub InitAdapter()
            Me._adapter = New SqlDataAdapter()
            ' The adapter names the first result set "Table". This mapping sends those rows into
            ' the dataset table BOOKINFO and maps the three columns name for name.
            Dim tableMapping As System.Data.Common.DataTableMapping = New System.Data.Common.DataTableMapping()
            tableMapping.SourceTable = "Table"
            tableMapping.DataSetTable = "BOOKINFO"
            tableMapping.ColumnMappings.Add("AUTHOR", "AUTHOR")
            tableMapping.ColumnMappings.Add("BOOKID", "BOOKID")
            tableMapping.ColumnMappings.Add("BOOKNAME", "BOOKNAME")
            Me._adapter.TableMappings.Add(tableMapping)
            Me._adapter.DeleteCommand = New SqlCommand()
            Me._adapter.DeleteCommand.Connection = Me.Connection
            ' Optimistic concurrency: a row is deleted only when all three stored values still
            ' equal the values the row had when it was loaded. If nothing matches, the adapter
            ' reports a concurrency failure for that row.
            Me._adapter.DeleteCommand.CommandText = "DELETE FROM [dbo].[BOOKINFO] WHERE (([BOOKID] = @Original_BOOKID) AND ([BOOKNAME] = @Original_BOOKNAME) AND ([AUTHOR] = @Original_AUTHOR))"
            Me._adapter.DeleteCommand.CommandType = CommandType.Text
            ' Each parameter is bound to a source column and a row version. Original carries the
            ' loaded value and Current carries the edited value, and a size of 0 lets the provider
            ' infer the size from the value.
            Me._adapter.DeleteCommand.Parameters.Add(New SqlParameter("@Original_BOOKID", SqlDbType.Int, 0, ParameterDirection.Input, 0, 0, "BOOKID", DataRowVersion.Original, False, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New SqlParameter("@Original_BOOKNAME", SqlDbType.NVarChar, 0, ParameterDirection.Input, 0, 0, "BOOKNAME", DataRowVersion.Original, False, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New SqlParameter("@Original_AUTHOR", SqlDbType.VarChar, 0, ParameterDirection.Input, 0, 0, "AUTHOR", DataRowVersion.Original, False, Nothing, "", "", ""))
            Me._adapter.InsertCommand = New SqlCommand()
            Me._adapter.InsertCommand.Connection = Me.Connection
            ' The trailing SELECT reads the inserted row back. A SqlCommand's default
            ' UpdatedRowSource copies the returned values into the DataRow after the insert.
            Me._adapter.InsertCommand.CommandText = "INSERT INTO [dbo].[BOOKINFO] ([BOOKID], [BOOKNAME], [AUTHOR]) VALUES (@BOOKID, @BOOKNAME, @AUTHOR);" & vbCrLf & "SELECT BOOKID, BOOKNAME, AUTHOR FROM BOOKINFO WHERE (BOOKID = @BOOKID)"
            Me._adapter.InsertCommand.CommandType = CommandType.Text
            Me._adapter.InsertCommand.Parameters.Add(New SqlParameter("@BOOKID", SqlDbType.Int, 0, ParameterDirection.Input, 0, 0, "BOOKID", DataRowVersion.Current, False, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New SqlParameter("@BOOKNAME", SqlDbType.NVarChar, 0, ParameterDirection.Input, 0, 0, "BOOKNAME", DataRowVersion.Current, False, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New SqlParameter("@AUTHOR", SqlDbType.VarChar, 0, ParameterDirection.Input, 0, 0, "AUTHOR", DataRowVersion.Current, False, Nothing, "", "", ""))
            Me._adapter.UpdateCommand = New SqlCommand()
            Me._adapter.UpdateCommand.Connection = Me.Connection
            ' BOOKID may itself be changed. The SET uses the Current values and the WHERE uses the
            ' Original values. For example, renaming a book from "A" to "B" sets BOOKNAME to "B"
            ' only where BOOKNAME is still "A" and the other two columns are unchanged. The
            ' refresh SELECT then looks the row up by its new BOOKID.
            Me._adapter.UpdateCommand.CommandText = "UPDATE [dbo].[BOOKINFO] SET [BOOKID] = @BOOKID, [BOOKNAME] = @BOOKNAME, [AUTHOR] = @AUTHOR WHERE (([BOOKID] = @Original_BOOKID) AND ([BOOKNAME] = @Original_BOOKNAME) AND ([AUTHOR] = @Original_AUTHOR));" & vbCrLf & "SELECT BOOKID, BOOKNAME, AUTHOR FROM BOOKINFO WHERE (BOOKID = @BOOKID)"
            Me._adapter.UpdateCommand.CommandType = CommandType.Text
            Me._adapter.UpdateCommand.Parameters.Add(New SqlParameter("@BOOKID", SqlDbType.Int, 0, ParameterDirection.Input, 0, 0, "BOOKID", DataRowVersion.Current, False, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New SqlParameter("@BOOKNAME", SqlDbType.NVarChar, 0, ParameterDirection.Input, 0, 0, "BOOKNAME", DataRowVersion.Current, False, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New SqlParameter("@AUTHOR", SqlDbType.VarChar, 0, ParameterDirection.Input, 0, 0, "AUTHOR", DataRowVersion.Current, False, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New SqlParameter("@Original_BOOKID", SqlDbType.Int, 0, ParameterDirection.Input, 0, 0, "BOOKID", DataRowVersion.Original, False, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New SqlParameter("@Original_BOOKNAME", SqlDbType.NVarChar, 0, ParameterDirection.Input, 0, 0, "BOOKNAME", DataRowVersion.Original, False, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New SqlParameter("@Original_AUTHOR", SqlDbType.VarChar, 0, ParameterDirection.Input, 0, 0, "AUTHOR", DataRowVersion.Original, False, Nothing, "", "", ""))
        End Sub

        <DebuggerNonUserCode(), _
         System.CodeDom.Compiler.GeneratedCode("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Private Sub InitConnection()
            Me._connection = New SqlConnection()
            ' The connection string comes from the application setting LISConnectionString. The
            ' connection is only created here and is not opened.
            Me._connection.ConnectionString = My.MySettings.Default.LISConnectionString
        End Sub

        <DebuggerNonUserCode(), _
         System.CodeDom.Compiler.GeneratedCode("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Private Sub InitCommandCollection()
            ' Declares an array with upper bound 0, so it has exactly one slot.
            Me._commandCollection = New SqlCommand(0) {}
            Me._commandCollection(0) = New SqlCommand()
            Me._commandCollection(0).Connection = Me.Connection
            Me._commandCollection(0).CommandText = "SELECT BOOKID, BOOKNAME, AUTHOR FROM dbo.BOOKINFO"
            Me._commandCollection(0).CommandType = CommandType.Text
        End Sub

        <DebuggerNonUserCode(), _
         System.CodeDom.Compiler.GeneratedCode("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"), _
         System.ComponentModel.Design.HelpKeyword("vs.data.TableAdapter"), _
         DataObjectMethod(DataObjectMethodType.Fill, True)> _
        Public Overridable Function Fill(ByVal dataTable As LISDataSet.BOOKINFODataTable) As Integer
            ' The SELECT is attached on every call, so the adapter always reads through the
            ' current command array entry and its connection and transaction.
            Me.Adapter.SelectCommand = Me.CommandCollection(0)
            If (Me.ClearBeforeFill = True) Then
                ' When ClearBeforeFill is False, nothing is removed first. Fill then merges into
                ' existing rows that share a primary key and appends the rest. The return value is
                ' the number of rows added or refreshed.
                dataTable.Clear()
            End If
            ' SqlDataAdapter.Fill opens a closed connection itself and closes it again afterward.
            Dim returnValue As Integer = Me.Adapter.Fill(dataTable)
            Return returnValue
        End Function

        <DebuggerNonUserCode(), _
         System.CodeDom.Compiler.GeneratedCode("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"), _
         System.ComponentModel.Design.HelpKeyword("vs.data.TableAdapter"), _
         DataObjectMethod(DataObjectMethodType.Select, True)> _
        Public Overridable Function GetData() As LISDataSet.BOOKINFODataTable
            ' Unlike Fill, this always returns a new table, so ClearBeforeFill has no effect here.
            Me.Adapter.SelectCommand = Me.CommandCollection(0)
            Dim dataTable As LISDataSet.BOOKINFODataTable = New LISDataSet.BOOKINFODataTable()
            Me.Adapter.Fill(dataTable)
            Return dataTable
        End Function

        <DebuggerNonUserCode(), _
         System.CodeDom.Compiler.GeneratedCode("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"), _
         System.ComponentModel.Design.HelpKeyword("vs.data.TableAdapter")> _
        Public Overridable Overloads Function Update(ByVal dataTable As LISDataSet.BOOKINFODataTable) As Integer
            ' Each row is handled according to its RowState: Added rows use the INSERT, Modified
            ' rows use the UPDATE and Deleted rows use the DELETE. The result is the number of
            ' rows the database reported as affected.
            Return Me.Adapter.Update(dataTable)
        End Function

        <DebuggerNonUserCode(), _
         System.CodeDom.Compiler.GeneratedCode("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"), _
         System.ComponentModel.Design.HelpKeyword("vs.data.TableAdapter")> _
        Public Overridable Overloads Function Update(ByVal dataSet As LISDataSet) As Integer
            ' Only the dataset's table named BOOKINFO is written. Changes in other tables of the
            ' dataset are left alone.
            Return Me.Adapter.Update(dataSet, "BOOKINFO")
        End Function

        <DebuggerNonUserCode(), _
         System.CodeDom.Compiler.GeneratedCode("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"), _
         System.ComponentModel.Design.HelpKeyword("vs.data.TableAdapter")> _
        Public Overridable Overloads Function Update(ByVal dataRow As DataRow) As Integer
            ' Wraps the single row in a one-element array so it takes the same path as the array
            ' overload.
            Return Me.Adapter.Update(New DataRow() {dataRow})
        End Function

        <DebuggerNonUserCode(), _
         System.CodeDom.Compiler.GeneratedCode("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"), _
         System.ComponentModel.Design.HelpKeyword("vs.data.TableAdapter")> _
        Public Overridable Overloads Function Update(ByVal dataRows() As DataRow) As Integer
            ' All the rows are saved through the same three commands as the table overload.
            Return Me.Adapter.Update(dataRows)
        End Function
    End Class
End Namespace
