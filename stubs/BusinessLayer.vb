' Stand-in for the application framework's business object: written from this program's callers
' only. Its rows live in a DataTable; they are read and written through ConnectionManager.
Imports System.ComponentModel
Imports System.Runtime.Serialization
Imports MicroFour.StrataFrame.Data
Imports Npgsql

Namespace MicroFour.StrataFrame.Business

    <Serializable()> _
    Public MustInherit Class BusinessLayer
        Inherits Component

        Private ReadOnly _Table As New DataTable()
        Private ReadOnly _Handlers As New Dictionary(Of String, [Delegate])
        Private ReadOnly _BrokenRules As New List(Of String)
        Private _Index As Integer = -1
        Private _EditingState As BusinessEditingState

        Public Event CheckRulesOnCurrentRow(ByVal e As CheckRulesEventArgs)
        Public Event SetDefaultValues()
        ''' <summary>Raised when the current row moves, or the rows are loaded or removed.</summary>
        Public Event Navigated As EventHandler
        Public Event EditingStateChanged As EventHandler

        Protected Sub New()
            _Table.Columns.AddRange(CreateTableSchema())
        End Sub

        Protected Sub New(ByVal info As SerializationInfo, ByVal context As StreamingContext)
            Me.New()
        End Sub

#Region " Members of the generated class "

        Public Overridable Property RequiredFields As New RequiredFieldsCollection
        Public Overridable Property ParentRelationship As IBusinessParentRelationship
        Public Property ParentContainer As ContainerControl
        Public Property SynchronizingObject As ISynchronizeInvoke

        Protected MustOverride ReadOnly Property AllFieldNames As String
        Public MustOverride ReadOnly Property Database As String
        Public MustOverride ReadOnly Property PrimaryKeyFields As String()
        Public MustOverride ReadOnly Property TableName As String
        Public MustOverride ReadOnly Property TableSchema As String
        Public MustOverride ReadOnly Property AllFieldsList As List(Of String)
        Public MustOverride ReadOnly Property FieldDbTypes As Dictionary(Of String, DbType)
        Public MustOverride ReadOnly Property FieldEnums As BusinessLayerFieldEnumDictionary
        Public MustOverride ReadOnly Property FieldLengths As Dictionary(Of String, Integer)
        Public MustOverride ReadOnly Property FieldNativeDbTypes As Dictionary(Of String, Integer)
        Public MustOverride ReadOnly Property FieldPermissionKeys As Dictionary(Of String, String)
        Protected MustOverride ReadOnly Property AreCustomDescriptorsEvaluated As Boolean
        Protected MustOverride ReadOnly Property PropertyDescriptors As PropertyDescriptorDictionary
        Protected MustOverride Function CreateTableSchema() As DataColumn()
        Public MustOverride Function GetFieldEnumType() As Type
        Protected MustOverride Function CreateNewFieldSecurityEventArgs(ByVal Field As [Enum], ByVal CustomField As String, _
            ByVal PermissionKey As String, ByVal Perm As MicroFour.StrataFrame.Security.PermissionInfo) As CheckFieldSecurityEventArgsBase
        Protected MustOverride Sub OnCheckFieldSecurity(ByVal e As CheckFieldSecurityEventArgsBase)

        Protected Friend Sub AddEventHandler(ByVal EventName As String, ByVal Handler As [Delegate])
            _Handlers(EventName) = [Delegate].Combine(GetEventHandler(EventName), Handler)
        End Sub

        Protected Sub RemoveEventHandler(ByVal EventName As String, ByVal Handler As [Delegate])
            _Handlers(EventName) = [Delegate].Remove(GetEventHandler(EventName), Handler)
        End Sub

        Protected Function GetEventHandler(ByVal EventName As String) As [Delegate]
            Dim Handler As [Delegate] = Nothing
            _Handlers.TryGetValue(EventName, Handler)
            Return Handler
        End Function

        Protected Sub AddBrokenRule(ByVal Field As [Enum], ByVal ErrorMessage As String)
            AddBrokenRule(Field.ToString(), ErrorMessage)
        End Sub

        Protected Sub AddBrokenRule(ByVal FieldName As String, ByVal ErrorMessage As String)
            _BrokenRules.Add(FieldName & ": " & ErrorMessage)
        End Sub

        Protected Sub AddBrokenRuleByKey(ByVal Field As [Enum], ByVal ErrorMessageKey As String)
            AddBrokenRule(Field.ToString(), ErrorMessageKey)
        End Sub

        Protected Sub AddBrokenRuleByKey(ByVal FieldName As String, ByVal ErrorMessageKey As String)
            AddBrokenRule(FieldName, ErrorMessageKey)
        End Sub

#End Region

#Region " Rows and navigation "

        Public ReadOnly Property CurrentRow As DataRow
            Get
                Return _Table.Rows(_Index)
            End Get
        End Property

        ''' <summary>The index of the current row; -1 where there is none.</summary>
        Public ReadOnly Property CurrentRowIndex As Integer
            Get
                Return _Index
            End Get
        End Property

        Public ReadOnly Property Count As Integer
            Get
                Return _Table.Rows.Count
            End Get
        End Property

        Public ReadOnly Property EditingState As BusinessEditingState
            Get
                Return _EditingState
            End Get
        End Property

        ''' <summary>The rules broken at the last Save.</summary>
        Public ReadOnly Property BrokenRules As List(Of String)
            Get
                Return _BrokenRules
            End Get
        End Property

        ''' <summary>A field of the current row, read and written through its field property.</summary>
        Friend Property FieldValue(ByVal FieldName As String) As Object
            Get
                Return PropertyDescriptors(FieldName).GetValue(Me)
            End Get
            Set(ByVal Value As Object)
                PropertyDescriptors(FieldName).SetValue(Me, Value)
            End Set
        End Property

        ''' <summary>Replaces the rows with those that the command selects.</summary>
        Protected Sub FillDataTable(ByVal CommandText As String)
            Using Connection As NpgsqlConnection = ConnectionManager.OpenConnection(""), _
                    Command As New NpgsqlCommand(CommandText, Connection), Reader As NpgsqlDataReader = Command.ExecuteReader()
                _Table.Clear()
                _Table.Load(Reader)
            End Using
            Navigate(0)
        End Sub

        Public Sub MoveFirst()
            Navigate(0)
        End Sub

        Public Sub MovePrevious()
            Navigate(_Index - 1)
        End Sub

        Public Sub MoveNext()
            Navigate(_Index + 1)
        End Sub

        Public Sub MoveLast()
            Navigate(Count - 1)
        End Sub

        Private Sub Navigate(ByVal Index As Integer)
            _Index = Math.Min(Math.Max(Index, 0), Count - 1)
            RaiseEvent Navigated(Me, EventArgs.Empty)
        End Sub

#End Region

#Region " Editing "

        ''' <summary>Adds a row whose fields hold their types' empty values, and makes it current.</summary>
        Public Sub Add()
            Dim Row As DataRow = _Table.NewRow()
            For Each Column As DataColumn In _Table.Columns
                Row(Column) = If(Column.DataType Is GetType(String), "", Activator.CreateInstance(Column.DataType))
            Next
            _Table.Rows.Add(Row)
            _Index = Count - 1
            RaiseEvent SetDefaultValues()
            SetEditingState(BusinessEditingState.Adding)
        End Sub

        Public Sub Edit()
            SetEditingState(BusinessEditingState.Editing)
        End Sub

        ''' <summary>Drops the new rows and puts back the saved values of the edited ones.</summary>
        Public Sub Undo()
            _Table.RejectChanges()
            _Index = Math.Min(_Index, Count - 1)
            SetEditingState(BusinessEditingState.Idle)
        End Sub

        ''' <summary>
        ''' Checks the rules of each changed row, then, where none is broken, inserts the new rows
        ''' (taking back the keys that the database gives) and updates the edited ones.
        ''' </summary>
        Public Function Save() As Boolean
            ' This stub's Save returns a Boolean: True once the rows are written, False when a
            ' rule is broken. The framework's Save returns a SaveUndoResult value instead.
            Dim Current As Integer = _Index
            _BrokenRules.Clear()
            For _Index = 0 To Count - 1
                If CurrentRow.RowState <> DataRowState.Unchanged Then RaiseEvent CheckRulesOnCurrentRow(New CheckRulesEventArgs())
            Next
            _Index = Current
            If _BrokenRules.Count > 0 Then Return False

            Dim Fields As List(Of String) = AllFieldsList.FindAll(Function(Field) Array.IndexOf(PrimaryKeyFields, Field) < 0)
            Dim Keys As String = String.Join(", ", PrimaryKeyFields)
            Using Connection As NpgsqlConnection = ConnectionManager.OpenConnection(""), Transaction As NpgsqlTransaction = Connection.BeginTransaction()
                For Each Row As DataRow In _Table.Rows
                    If Row.RowState = DataRowState.Added Then
                        Using Reader As NpgsqlDataReader = CreateCommand(Connection, "INSERT INTO " & FullTableName & " (" & String.Join(", ", Fields) & _
                                ") VALUES (@" & String.Join(", @", Fields) & ") RETURNING " & Keys, Row, Fields).ExecuteReader()
                            Reader.Read()
                            For Each Key As String In PrimaryKeyFields
                                Row(Key) = Reader(Key)
                            Next
                        End Using
                    ElseIf Row.RowState = DataRowState.Modified Then
                        CreateCommand(Connection, "UPDATE " & FullTableName & " SET " & String.Join(", ", Fields.ConvertAll(Function(Field) Field & " = @" & Field)) & _
                            " WHERE " & KeyCondition, Row, AllFieldsList).ExecuteNonQuery()
                    End If
                Next
                Transaction.Commit()
            End Using
            _Table.AcceptChanges()
            SetEditingState(BusinessEditingState.Idle)
            Return True
        End Function

        ''' <summary>Deletes the current record from the database and removes its row.</summary>
        Public Sub DeleteCurrentRow()
            Using Connection As NpgsqlConnection = ConnectionManager.OpenConnection("")
                CreateCommand(Connection, "DELETE FROM " & FullTableName & " WHERE " & KeyCondition, CurrentRow, PrimaryKeyFields).ExecuteNonQuery()
            End Using
            _Table.Rows.Remove(CurrentRow)
            Navigate(_Index)
        End Sub

        Private Sub SetEditingState(ByVal State As BusinessEditingState)
            _EditingState = State
            RaiseEvent EditingStateChanged(Me, EventArgs.Empty)
        End Sub

        Private ReadOnly Property FullTableName As String
            Get
                Return TableSchema & "." & TableName
            End Get
        End Property

        Private ReadOnly Property KeyCondition As String
            Get
                Return String.Join(" AND ", Array.ConvertAll(PrimaryKeyFields, Function(Key) Key & " = @" & Key))
            End Get
        End Property

        ''' <summary>A command whose parameters, typed from FieldDbTypes, hold the row's values of the fields.</summary>
        Private Function CreateCommand(ByVal Connection As NpgsqlConnection, ByVal CommandText As String, _
                ByVal Row As DataRow, ByVal Fields As IEnumerable(Of String)) As NpgsqlCommand
            Dim Command As New NpgsqlCommand(CommandText, Connection)
            For Each Field As String In Fields
                Command.Parameters.Add(New NpgsqlParameter(Field, FieldDbTypes(Field)) With {.Value = Row(Field)})
            Next
            Return Command
        End Function

#End Region

    End Class

End Namespace
