' Declares the designer half of a DevExpress form that implements IClientNew. It holds the toolbar
' and layout controls, the presenter, the client being edited with its Guid, and lookup
' collections. It also releases its designer components when the form is disposed.
Imports DevExpress.Xpo
Imports vellaLix.MPPresenter
Imports vellaLix.Data

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class ClientNew
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IClientNew

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets Handles clauses bind to the click events of these layout bar buttons.
    ''' </summary>
    Friend WithEvents bbiCustomizeLayout As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiResetlayout As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bmLayoutOption As DevExpress.XtraBars.BarManager
    ''' <summary>
    ''' The four dock controls are the edges where bmLayoutOption can dock its bars.
    ''' </summary>
    Friend WithEvents barDockControlTop As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlBottom As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlLeft As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlRight As DevExpress.XtraBars.BarDockControl
    Friend WithEvents BarEditItem1 As DevExpress.XtraBars.BarEditItem
    Friend WithEvents RepositoryItemTextEdit1 As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents BarStaticItem1 As DevExpress.XtraBars.BarStaticItem
    Friend WithEvents bbiSaveLayout As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiSaveAsDefaultLayout As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents ddReferral As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents LayoutControlItem15 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem10 As DevExpress.XtraLayout.EmptySpaceItem

#Region "Declarations"

    'the presenter for this UI
    Private presenter As ClientNewPresenter

    Private _client As Client 'need to work with linqs

    Private _clientID As Guid

    ''' <summary>
    ''' XPO collections of Users and PhoneType persistent objects.
    ''' </summary>
    Private _practitionerList As XPCollection(Of Users)
    Private _phoneTypes As XPCollection(Of PhoneType)
#End Region

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Managed components are released only on an explicit Dispose call, and only if the
        ' designer created the container.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' This runs whether or not disposing is True, so the base form always cleans up its own
        ' resources.
        MyBase.Dispose(disposing)
    End Sub

End Class
