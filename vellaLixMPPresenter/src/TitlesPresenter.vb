' Lists every Titles record through one XPO unit of work and gives that collection to the view
' when the presenter is built. Edits stay pending in the unit of work until Update commits them.
Imports DevExpress.Xpo
Imports vellaLix.Data

Public Class TitlesPresenter

    Private _view As ITitles
    Private _TitlesList As XPCollection(Of Titles)
    Private _uowTitles As New UnitOfWork(XpoDefault.DataLayer)

#Region "Constructors"
    Public Sub New(ByVal view As ITitles)
        _view = view
        _TitlesList = New XPCollection(Of Titles)(_uowTitles)
        Init()
    End Sub

#End Region

#Region "Methods"

    Public Function HasChanges() As Boolean
        ' True when any object in the unit of work is waiting to be saved or deleted.
        Return _uowTitles.GetObjectsToSave.Count > 0 Or _uowTitles.GetObjectsToDelete.Count > 0
    End Function
    Private Sub Init()
        _view.TitlesList = Me.TitlesList
    End Sub

#End Region

#Region "Accessors"

    Public Property TitlesList() As XPCollection(Of Titles)
        Get
            Return _TitlesList
        End Get
        Set(ByVal value As XPCollection(Of Titles))
            _TitlesList = value
        End Set
    End Property

#End Region

#Region "Data Update"
    Public Sub Update()
        _uowTitles.CommitChanges()
    End Sub
#End Region

End Class
