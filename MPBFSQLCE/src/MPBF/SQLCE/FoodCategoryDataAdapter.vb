' Declares the adapter's shared state and the types it exposes. It holds the typed data set and
' working row that the loading and saving code share, the lazily created fill parameters and the
' fixed column list used by every scan. It also defines the two events raised around each write,
' their argument class, and typed exceptions for missing, duplicate, unreferenced and
' still-referenced rows.
Imports System
Imports System.Data
Imports System.Data.Common
Imports System.Data.SqlServerCe
Imports System.Resources

Namespace MPBF.SQLCE
    Partial Public Class FoodCategoryDataAdapter
        Implements IDataAdapter, IFoodCategoryDataAdapter
        
        ''' <summary>
        ''' Target of every fill and source of every update; InitializeMembers replaces it, so each
        ''' operation assigns the caller's set after that call.
        ''' </summary>
        Private FoodCategorySet As FoodCategoryDataSet
        
        ''' <summary>
        ''' Single working row shared by all helpers: scans copy reader values into it, writes read
        ''' their parameters from it, and it is replaced after each row is added.
        ''' </summary>
        Private rowFoodCategory As FoodCategoryDataSet.FoodCategoryRow
        
        ''' <summary>
        ''' Stays Nothing until GetFillParameters creates it; Fill(dataSet) checks its first value.
        ''' </summary>
        Private fillDataParameters() As SqlCeParameter
        
        ''' <summary>
        ''' The column order here must match the ordinals 0, 1 and 2 read in ScanLoadFoodcategory.
        ''' </summary>
        Private ReadOnly m_SelectString38 As String = "TM1.[FoodCategoryID], TM1.[FoodCategory], TM1.[FoodGroupID]"
        
        ''' <summary>
        ''' Raised after each statement succeeds but before the batch commits, so a later row's
        ''' failure can still undo that change.
        ''' </summary>
        Public Event FoodCategoryUpdated As FoodCategoryUpdateEventHandler
        
        Private Sub OnFoodCategoryUpdated(ByVal e As FoodCategoryEventArgs)
            RaiseEvent FoodCategoryUpdated(Me, e)
        End Sub
        
        ''' <summary>
        ''' Raised before each INSERT, UPDATE or DELETE; the statement reads its parameters
        ''' afterwards, so field changes a handler makes to e.Row are written.
        ''' </summary>
        Public Event FoodCategoryUpdating As FoodCategoryUpdateEventHandler
        
        Private Sub OnFoodCategoryUpdating(ByVal e As FoodCategoryEventArgs)
            RaiseEvent FoodCategoryUpdating(Me, e)
        End Sub
        
        Public Delegate Sub FoodCategoryUpdateEventHandler(ByVal sender As Object, ByVal e As FoodCategoryEventArgs)
        
        Public Class FoodCategoryEventArgs
            Inherits EventArgs
            
            Private m_statementType As StatementType
            
            Private m_dataRow As FoodCategoryDataSet.FoodCategoryRow
            
            Public Sub New(ByVal row As FoodCategoryDataSet.FoodCategoryRow, ByVal statementType As StatementType)
                MyBase.New
                Me.m_dataRow = row
                Me.m_statementType = statementType
            End Sub
            
            Public ReadOnly Property StatementType() As StatementType
                Get
                    Return m_statementType
                End Get
            End Property
            
            ''' <summary>
            ''' Settable, but the adapter keeps writing through its own row reference, so assigning
            ''' a different row here does not change what is saved.
            ''' </summary>
            Public Property Row() As FoodCategoryDataSet.FoodCategoryRow
                Get
                    Return m_dataRow
                End Get
                Set
                    m_dataRow = value
                End Set
            End Property
        End Class
        
        ''' <summary>
        ''' Thrown by the key overloads of Fill when no row has the requested FoodCategoryID.
        ''' </summary>
        <Serializable>  _
        Public Class FoodCategoryNotFoundException
            Inherits Deklarit.DataNotFoundException
            
            Public Sub New()
                MyBase.New
            End Sub
            
            Public Sub New(ByVal message As String)
                MyBase.New(message)
            End Sub
            
            Public Sub New(ByVal message As String, ByVal inner As Exception)
                MyBase.New(message, inner)
            End Sub
            
            ''' <summary>
            ''' Lets the Serializable exception be rebuilt from serialized data.
            ''' </summary>
            Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
                MyBase.New(info, context)
            End Sub
        End Class
        
        ''' <summary>
        ''' Thrown on insert or update when the FoodGroupID has no matching row in FoodGroups.
        ''' </summary>
        <Serializable>  _
        Public Class FoodGroupsForeignKeyNotFoundException
            Inherits Deklarit.ForeignKeyNotFoundException
            
            Public Sub New()
                MyBase.New
            End Sub
            
            Public Sub New(ByVal message As String)
                MyBase.New(message)
            End Sub
            
            Public Sub New(ByVal message As String, ByVal inner As Exception)
                MyBase.New(message, inner)
            End Sub
            
            Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
                MyBase.New(info, context)
            End Sub
        End Class
        
        ''' <summary>
        ''' Nested in the adapter, so the unqualified name in CheckIntegrityErrorsFoodcategory
        ''' resolves to this class rather than to the Deklarit base.
        ''' </summary>
        <Serializable>  _
        Public Class ForeignKeyNotFoundException
            Inherits Deklarit.ForeignKeyNotFoundException
            
            Public Sub New()
                MyBase.New
            End Sub
            
            Public Sub New(ByVal message As String)
                MyBase.New(message)
            End Sub
            
            Public Sub New(ByVal message As String, ByVal inner As Exception)
                MyBase.New(message, inner)
            End Sub
            
            Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
                MyBase.New(info, context)
            End Sub
        End Class
        
        ''' <summary>
        ''' Thrown when an insert reports a duplicate FoodCategoryID.
        ''' </summary>
        <Serializable>  _
        Public Class FoodCategoryDuplicateKeyException
            Inherits Deklarit.DuplicateKeyException
            
            Public Sub New()
                MyBase.New
            End Sub
            
            Public Sub New(ByVal message As String)
                MyBase.New(message)
            End Sub
            
            Public Sub New(ByVal message As String, ByVal inner As Exception)
                MyBase.New(message, inner)
            End Sub
            
            Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
                MyBase.New(info, context)
            End Sub
        End Class
        
        ''' <summary>
        ''' Thrown when a delete hits a foreign key error and Food rows still reference the
        ''' category.
        ''' </summary>
        <Serializable>  _
        Public Class FoodInvalidDeleteException
            Inherits Deklarit.InvalidDeleteException
            
            Public Sub New()
                MyBase.New
            End Sub
            
            Public Sub New(ByVal message As String)
                MyBase.New(message)
            End Sub
            
            Public Sub New(ByVal message As String, ByVal inner As Exception)
                MyBase.New(message, inner)
            End Sub
            
            Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
                MyBase.New(info, context)
            End Sub
        End Class
    End Class
End Namespace
