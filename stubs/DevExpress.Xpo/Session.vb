' Stand-in for DevExpress XPO: Session and UnitOfWork. Loads objects (one per row and key), tracks new,
' changed and deleted ones, and writes them with INSERT/UPDATE/DELETE; runs the program's raw SQL.
Imports System.ComponentModel
Imports System.Data
Imports DevExpress.Data.Filtering
Imports DevExpress.Xpo.DB
Imports DevExpress.Xpo.Metadata

Namespace DevExpress.Xpo

    Public Class Session
        Inherits Component

        Private Shared _defaultSession As Session
        Private Shared ReadOnly _sharedDictionary As New XPDictionary()
        Private ReadOnly _dataLayer As IDataLayer
        Private ReadOnly _identityMap As New Dictionary(Of String, PersistentBase)
        Private ReadOnly _newObjects As New HashSet(Of PersistentBase)
        Private ReadOnly _toSave As New List(Of PersistentBase)
        Private ReadOnly _toDelete As New List(Of PersistentBase)
        Private _loadingDepth As Integer

        ''' <summary>Raised when an object is deleted in this session, so that collections drop it.</summary>
        Friend Event ObjectDeleted As EventHandler

        Public Sub New()
            Me.New(CType(Nothing, IDataLayer))
        End Sub

        Public Sub New(ByVal layer As IDataLayer)
            _dataLayer = layer
        End Sub

        ''' <summary>The session objects made without one belong to; it uses XpoDefault.DataLayer.</summary>
        Public Shared Property DefaultSession As Session
            Get
                If _defaultSession Is Nothing Then _defaultSession = New Session()
                Return _defaultSession
            End Get
            Set(ByVal value As Session)
                _defaultSession = value
            End Set
        End Property

        Public ReadOnly Property DataLayer As IDataLayer
            Get
                Return If(_dataLayer, XpoDefault.DataLayer)
            End Get
        End Property

        Private ReadOnly Property Layer As SimpleDataLayer
            Get
                Dim current As SimpleDataLayer = TryCast(DataLayer, SimpleDataLayer)
                If current Is Nothing Then Throw New InvalidOperationException("No data layer: XpoDefault.DataLayer is not set")
                Return current
            End Get
        End Property

        Public ReadOnly Property Dictionary As XPDictionary
            Get
                Return _sharedDictionary
            End Get
        End Property

        Public ReadOnly Property IsObjectsLoading As Boolean
            Get
                Return _loadingDepth > 0
            End Get
        End Property

        Public Function GetClassInfo(ByVal type As Type) As XPClassInfo
            Return Dictionary.GetClassInfo(type)
        End Function

        Public Function GetClassInfo(Of T)() As XPClassInfo
            Return GetClassInfo(GetType(T))
        End Function

        Public Function GetClassInfo(ByVal theObject As Object) As XPClassInfo
            Return GetClassInfo(theObject.GetType())
        End Function

#Region "Tracking"
        Friend Sub RegisterNewObject(ByVal theObject As PersistentBase)
            _newObjects.Add(theObject)
            MarkChanged(theObject)
        End Sub

        Friend Sub MarkChanged(ByVal theObject As PersistentBase)
            If Not _toSave.Contains(theObject) AndAlso Not _toDelete.Contains(theObject) Then _toSave.Add(theObject)
        End Sub

        Public Function IsNewObject(ByVal theObject As Object) As Boolean
            Return _newObjects.Contains(TryCast(theObject, PersistentBase))
        End Function

        Public Function IsObjectToDelete(ByVal theObject As Object) As Boolean
            Return _toDelete.Contains(TryCast(theObject, PersistentBase))
        End Function

        Public Function GetObjectsToSave() As ICollection
            Return _toSave.ToArray()
        End Function

        Public Function GetObjectsToDelete() As ICollection
            Return _toDelete.ToArray()
        End Function

        Private Shared Function MapKey(ByVal info As XPClassInfo, ByVal key As Object) As String
            Return info.ClassType.FullName & "|" & Convert.ToString(ToDb(Coerce(key, info.KeyProperty.MemberType)), Globalization.CultureInfo.InvariantCulture)
        End Function
#End Region

#Region "Loading"
        Public Function FindObject(Of T)(ByVal criteria As CriteriaOperator) As T
            Return DirectCast(FindObject(GetType(T), criteria), T)
        End Function

        Public Function FindObject(ByVal type As Type, ByVal criteria As CriteriaOperator) As Object
            Dim found As List(Of PersistentBase) = LoadObjects(GetClassInfo(type), criteria, Nothing, 1)
            Return If(found.Count = 0, Nothing, found(0))
        End Function

        Public Function GetObjectByKey(Of T)(ByVal id As Object) As T
            Return DirectCast(GetObjectByKey(GetType(T), id), T)
        End Function

        Public Function GetObjectByKey(ByVal type As Type, ByVal id As Object) As Object
            Dim info As XPClassInfo = GetClassInfo(type)
            If id Is Nothing OrElse TypeOf id Is DBNull Then Return Nothing
            Dim known As PersistentBase = Nothing
            If _identityMap.TryGetValue(MapKey(info, id), known) Then Return known
            Return FindObject(type, New BinaryOperator(New OperandProperty(info.KeyProperty.Name), New OperandValue(Coerce(id, info.KeyProperty.MemberType)), BinaryOperatorType.Equal))
        End Function

        ''' <summary>Selects the rows that meet the criteria; a row already loaded gives the object this session holds.</summary>
        Friend Function LoadObjects(ByVal info As XPClassInfo, ByVal criteria As CriteriaOperator, ByVal sorting As IEnumerable(Of SortProperty), ByVal top As Integer) As List(Of PersistentBase)
            Dim builder As New SqlBuilder(info, Layer.IsSqlServer)
            Dim members As IList(Of XPMemberInfo) = info.PersistentProperties
            Dim columns As New List(Of String)
            For Each member As XPMemberInfo In members
                columns.Add("N0.[" & member.MappingField & "]")
            Next
            Dim where As String = Nothing
            Dim inMemory As CriteriaOperator = Nothing
            Try
                where = builder.Where(criteria)
            Catch ex As NotStoredException
                ' A member with no column: every row is loaded and the criteria evaluated on the objects.
                builder = New SqlBuilder(info, Layer.IsSqlServer)
                inMemory = criteria
            End Try
            Dim orderBy As New List(Of String)
            Dim sortInMemory As Boolean = False
            Try
                For Each sort As SortProperty In If(sorting, New SortProperty() {})
                    orderBy.Add(builder.Sort(sort))
                Next
            Catch ex As NotStoredException
                ' Sorted by a member with no column: the loaded objects are sorted instead.
                orderBy.Clear()
                sortInMemory = True
            End Try
            Dim rows As List(Of Object()) = Query(builder.BuildSelect(columns, where, Nothing, orderBy, If(inMemory Is Nothing AndAlso Not sortInMemory, top, 0)), builder.Parameters)
            Prefetch(members, rows)
            Dim result As New List(Of PersistentBase)
            For Each row As Object() In rows
                Dim item As PersistentBase = Materialize(info, members, row)
                If inMemory Is Nothing OrElse CriteriaParser.IsTrue(CriteriaEvaluator.Evaluate(item, inMemory)) Then result.Add(item)
            Next
            If sortInMemory Then
                Dim sorted As IOrderedEnumerable(Of PersistentBase) = Nothing
                For Each sort As SortProperty In sorting
                    Dim expression As CriteriaOperator = sort.Property
                    Dim direction As Integer = If(sort.Direction = SortingDirection.Descending, -1, 1)
                    Dim order As IComparer(Of Object) = Comparer(Of Object).Create(Function(a, b) direction * CriteriaEvaluator.Compare(a, b))
                    sorted = If(sorted Is Nothing, result.OrderBy(Function(item) CriteriaEvaluator.Evaluate(item, expression), order), sorted.ThenBy(Function(item) CriteriaEvaluator.Evaluate(item, expression), order))
                Next
                result = sorted.ToList()
            End If
            If top > 0 AndAlso result.Count > top Then result.RemoveRange(top, result.Count - top)
            Return result
        End Function

        ''' <summary>Loads the objects the rows refer to that this session lacks, a batch at a time rather than one by one.</summary>
        Private Sub Prefetch(ByVal members As IList(Of XPMemberInfo), ByVal rows As List(Of Object()))
            For i As Integer = 0 To members.Count - 1
                Dim reference As XPClassInfo = members(i).ReferenceType
                If reference Is Nothing OrElse rows.Count < 2 Then Continue For
                Dim keys As New List(Of Object)
                For Each row As Object() In rows
                    Dim key As Object = Coerce(row(i), reference.KeyProperty.MemberType)
                    If key Is Nothing OrElse Guid.Empty.Equals(key) OrElse _identityMap.ContainsKey(MapKey(reference, key)) OrElse keys.Contains(key) Then Continue For
                    keys.Add(key)
                Next
                For first As Integer = 0 To keys.Count - 1 Step 200
                    Dim batch As New GroupOperator(GroupOperatorType.Or)
                    For Each key As Object In keys.Skip(first).Take(200)
                        batch.Operands.Add(New BinaryOperator(New OperandProperty(reference.KeyProperty.Name), New OperandValue(key), BinaryOperatorType.Equal))
                    Next
                    LoadObjects(reference, batch, Nothing, 0)
                Next
            Next
        End Sub

        Private Function Materialize(ByVal info As XPClassInfo, ByVal members As IList(Of XPMemberInfo), ByVal row As Object()) As PersistentBase
            Dim known As PersistentBase = Nothing
            Dim key As String = MapKey(info, row(0))
            If _identityMap.TryGetValue(key, known) Then
                ' An object this session holds takes the row's current values unless it has unsaved changes.
                If Not known.IsLoading AndAlso Not _toSave.Contains(known) AndAlso Not _toDelete.Contains(known) Then Fill(known, members, row)
                Return known
            End If
            _loadingDepth += 1
            Try
                Dim created As PersistentBase = DirectCast(info.CreateNewObject(Me), PersistentBase)
                _identityMap(key) = created
                Fill(created, members, row)
                Return created
            Finally
                _loadingDepth -= 1
            End Try
        End Function

        Private Sub Fill(ByVal target As PersistentBase, ByVal members As IList(Of XPMemberInfo), ByVal row As Object())
            target.IsLoading = True
            Try
                For i As Integer = 0 To members.Count - 1
                    Dim member As XPMemberInfo = members(i)
                    If member.IsReadOnly Then Continue For
                    Dim reference As XPClassInfo = member.ReferenceType
                    If reference IsNot Nothing Then
                        ' An empty Guid (the adapters' default for an unset link) points at nothing.
                        Dim key As Object = Coerce(row(i), reference.KeyProperty.MemberType)
                        member.SetValue(target, If(key Is Nothing OrElse Guid.Empty.Equals(key), Nothing, GetObjectByKey(reference.ClassType, key)))
                    Else
                        member.SetValue(target, Coerce(row(i), member.MemberType))
                    End If
                Next
            Finally
                target.IsLoading = False
            End Try
        End Sub

        ''' <summary>Reads the object's row again, dropping its unsaved changes.</summary>
        Private Sub Reload(ByVal target As PersistentBase)
            Dim info As XPClassInfo = target.ClassInfo
            Dim members As IList(Of XPMemberInfo) = info.PersistentProperties
            Dim builder As New SqlBuilder(info, Layer.IsSqlServer)
            Dim columns As New List(Of String)
            For Each member As XPMemberInfo In members
                columns.Add("N0.[" & member.MappingField & "]")
            Next
            Dim where As String = builder.Where(New BinaryOperator(info.KeyProperty.Name, info.KeyProperty.GetValue(target)))
            Dim rows As List(Of Object()) = Query(builder.BuildSelect(columns, where, Nothing, Nothing, 1), builder.Parameters)
            _toSave.Remove(target)
            If rows.Count > 0 Then Fill(target, members, rows(0))
        End Sub

        Public Sub ReloadChangedObjects()
            For Each changed As PersistentBase In _toSave.ToArray()
                If _newObjects.Contains(changed) Then Continue For
                Reload(changed)
            Next
            For Each deleted As PersistentBase In _toDelete.ToArray()
                _toDelete.Remove(deleted)
                Reload(deleted)
            Next
        End Sub
#End Region

#Region "Saving"
        ''' <summary>A unit of work saves on CommitChanges; a plain session writes at once.</summary>
        Public Overridable Sub Save(ByVal theObject As Object)
            Dim target As PersistentBase = DirectCast(theObject, PersistentBase)
            MarkChanged(target)
            Commit(New List(Of PersistentBase) From {target}, New List(Of PersistentBase))
        End Sub

        Public Overridable Sub Delete(ByVal theObject As Object)
            Dim target As PersistentBase = DirectCast(theObject, PersistentBase)
            If _toDelete.Contains(target) Then Return
            target.OnDeleting()
            ' Aggregated collections go with their owner.
            For Each member As XPMemberInfo In target.ClassInfo.Members
                If member.IsAssociationList AndAlso member.IsAggregated Then
                    Dim items As IEnumerable = DirectCast(member.GetValue(target), IEnumerable)
                    If items IsNot Nothing Then
                        For Each item As Object In New ArrayList(CType(items, ICollection))
                            Delete(item)
                        Next
                    End If
                End If
            Next
            _toSave.Remove(target)
            If Not _newObjects.Remove(target) Then _toDelete.Add(target)
            RaiseEvent ObjectDeleted(target, EventArgs.Empty)
            For Each member As XPMemberInfo In target.ClassInfo.Members
                If member.AssociationName IsNot Nothing AndAlso member.ReferenceType IsNot Nothing Then
                    Dim parent As PersistentBase = TryCast(member.GetValue(target), PersistentBase)
                    If parent IsNot Nothing Then parent.AssociatedCollectionChanged(member.AssociationName, target, False)
                End If
            Next
            If Not TypeOf Me Is UnitOfWork AndAlso _toDelete.Contains(target) Then Commit(New List(Of PersistentBase), New List(Of PersistentBase) From {target})
        End Sub

        Public Sub Delete(ByVal objects As ICollection)
            For Each item As Object In New ArrayList(objects)
                Delete(item)
            Next
        End Sub

        ''' <summary>Writes the new, changed and deleted objects in one transaction.</summary>
        Public Overridable Sub CommitChanges()
            Commit(New List(Of PersistentBase)(_toSave), New List(Of PersistentBase)(_toDelete), True)
        End Sub

        Private Sub Commit(ByVal saving As List(Of PersistentBase), ByVal deleting As List(Of PersistentBase), Optional ByVal everything As Boolean = False)
            If saving.Count = 0 AndAlso deleting.Count = 0 Then Return
            Dim i As Integer = 0
            While i < saving.Count
                saving(i).OnSaving()
                AssignKey(saving(i))
                i += 1
                ' Objects that OnSaving made (such as audit rows) are written in the same commit.
                If i = saving.Count AndAlso everything Then saving.AddRange(_toSave.FindAll(Function(pending) Not saving.Contains(pending)))
            End While
            Layer.Run(Function(command)
                          For Each target As PersistentBase In deleting
                              Dim key As XPMemberInfo = target.ClassInfo.KeyProperty
                              ' This stub always removes the row with a DELETE statement, whereas
                              ' XPO by default uses deferred deletion for persistent classes: it
                              ' keeps the row and marks it through its GCRecord column.
                              SimpleDataLayer.Prepare(command, "DELETE FROM [" & target.ClassInfo.TableName & "] WHERE [" & key.MappingField & "] = @p0", {ToDb(key.GetValue(target))})
                              command.ExecuteNonQuery()
                          Next
                          For Each target As PersistentBase In saving
                              Write(command, target)
                          Next
                          Return True
                      End Function, True)
            For Each target As PersistentBase In deleting
                _toDelete.Remove(target)
                _identityMap.Remove(MapKey(target.ClassInfo, target.ClassInfo.KeyProperty.GetValue(target)))
            Next
            For Each target As PersistentBase In saving
                target.IsEditing = False
                _toSave.Remove(target)
                _newObjects.Remove(target)
                _identityMap(MapKey(target.ClassInfo, target.ClassInfo.KeyProperty.GetValue(target))) = target
            Next
        End Sub

        Private Sub AssignKey(ByVal target As PersistentBase)
            Dim key As XPMemberInfo = target.ClassInfo.KeyProperty
            If _newObjects.Contains(target) AndAlso key.IsAutoGenerate AndAlso key.MemberType Is GetType(Guid) AndAlso DirectCast(key.GetValue(target), Guid) = Guid.Empty Then
                target.IsLoading = True
                key.SetValue(target, Guid.NewGuid())
                target.IsLoading = False
            End If
        End Sub

        Private Sub Write(ByVal command As IDbCommand, ByVal target As PersistentBase)
            Dim info As XPClassInfo = target.ClassInfo
            Dim key As XPMemberInfo = info.KeyProperty
            Dim isNew As Boolean = _newObjects.Contains(target)
            ' An integer key left to the database is numbered as the solo adapters do: one past the highest.
            If isNew AndAlso key.IsAutoGenerate AndAlso key.MemberType Is GetType(Integer) AndAlso CInt(key.GetValue(target)) = 0 Then
                SimpleDataLayer.Prepare(command, "SELECT COALESCE(MAX([" & key.MappingField & "]), 0) + 1 FROM [" & info.TableName & "]", Nothing)
                target.IsLoading = True
                key.SetValue(target, Convert.ToInt32(command.ExecuteScalar()))
                target.IsLoading = False
            End If
            Dim columns As New List(Of String)
            Dim values As New List(Of Object)
            For Each member As XPMemberInfo In info.PersistentProperties
                If member Is key AndAlso Not isNew Then Continue For
                columns.Add("[" & member.MappingField & "]")
                values.Add(ToDb(member.GetValue(target)))
            Next
            Dim names As New List(Of String)
            For i As Integer = 0 To values.Count - 1
                names.Add("@p" & i)
            Next
            If isNew Then
                SimpleDataLayer.Prepare(command, "INSERT INTO [" & info.TableName & "] (" & String.Join(", ", columns) & ") VALUES (" & String.Join(", ", names) & ")", values)
                command.ExecuteNonQuery()
            ElseIf columns.Count > 0 Then
                Dim assignments As New List(Of String)
                For i As Integer = 0 To columns.Count - 1
                    assignments.Add(columns(i) & " = " & names(i))
                Next
                values.Add(ToDb(key.GetValue(target)))
                SimpleDataLayer.Prepare(command, "UPDATE [" & info.TableName & "] SET " & String.Join(", ", assignments) & " WHERE [" & key.MappingField & "] = @p" & (values.Count - 1), values)
                command.ExecuteNonQuery()
            End If
        End Sub
#End Region

#Region "Raw SQL"
        Private Function Query(ByVal sql As String, ByVal parameters As IList(Of Object)) As List(Of Object())
            Return Layer.Run(Function(command)
                                 SimpleDataLayer.Prepare(command, sql, parameters)
                                 Dim rows As New List(Of Object())
                                 Using reader As IDataReader = command.ExecuteReader()
                                     While reader.Read()
                                         Dim values(reader.FieldCount - 1) As Object
                                         reader.GetValues(values)
                                         rows.Add(values)
                                     End While
                                 End Using
                                 Return rows
                             End Function)
        End Function

        Public Function ExecuteQuery(ByVal sql As String) As SelectedData
            Return ExecuteQuery(sql, Nothing)
        End Function

        Friend Function ExecuteQuery(ByVal sql As String, ByVal parameters As IList(Of Object)) As SelectedData
            Return New SelectedData(ToResult(Query(sql, parameters)))
        End Function

        ''' <summary>Two result sets: the columns (name, CLR type name, DBColumnType name), then the rows.</summary>
        Public Function ExecuteQueryWithMetadata(ByVal sql As String) As SelectedData
            Return Layer.Run(Function(command)
                                 SimpleDataLayer.Prepare(command, sql, Nothing)
                                 Dim rows As New List(Of Object())
                                 Dim columns As New List(Of Object())
                                 Using reader As IDataReader = command.ExecuteReader()
                                     For i As Integer = 0 To reader.FieldCount - 1
                                         Dim fieldType As Type = reader.GetFieldType(i)
                                         columns.Add(New Object() {reader.GetName(i), fieldType.Name, DBColumn.GetColumnType(fieldType).ToString()})
                                     Next
                                     While reader.Read()
                                         Dim values(reader.FieldCount - 1) As Object
                                         reader.GetValues(values)
                                         rows.Add(values)
                                     End While
                                 End Using
                                 Return New SelectedData(ToResult(columns), ToResult(rows))
                             End Function)
        End Function

        Private Shared Function ToResult(ByVal rows As List(Of Object())) As SelectStatementResult
            Dim result As New List(Of SelectStatementResultRow)
            For Each values As Object() In rows
                For i As Integer = 0 To values.Length - 1
                    If TypeOf values(i) Is DBNull Then values(i) = Nothing
                Next
                result.Add(New SelectStatementResultRow(values))
            Next
            Return New SelectStatementResult(result.ToArray())
        End Function

        Public Function ExecuteNonQuery(ByVal sql As String) As Integer
            Return Layer.Run(Function(command)
                                 SimpleDataLayer.Prepare(command, sql, Nothing)
                                 Return command.ExecuteNonQuery()
                             End Function)
        End Function
#End Region

        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            _identityMap.Clear()
            _toSave.Clear()
            _toDelete.Clear()
            MyBase.Dispose(disposing)
        End Sub
    End Class

    ''' <summary>A session that keeps every change until CommitChanges.</summary>
    Public Class UnitOfWork
        Inherits Session

        Public Sub New()
            MyBase.New()
        End Sub

        Public Sub New(ByVal layer As IDataLayer)
            MyBase.New(layer)
        End Sub

        Public Overrides Sub Save(ByVal theObject As Object)
            MarkChanged(DirectCast(theObject, PersistentBase))
        End Sub
    End Class
End Namespace
