' Declares the fields and disposal logic of a DevExpress user control that implements
' IPracticeControl, placing spin editors and a print button in layout groups. The constructor runs
' InitializeComponent, which creates the controls, and Dispose releases the component container
' before the base control.
Imports System.Runtime.InteropServices
Imports vellaLix.MPBF.PrintUtility
Imports DevExpress.XtraEditors.Controls
Imports System.Drawing.Printing
Imports vellaLix.MPBF


<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class MMSE
    Inherits DevExpress.XtraEditors.XtraUserControl
    Implements IPracticeControl

    ''' <summary>
    ''' Private state kept beside the designer controls; this part of the class only declares it.
    ''' </summary>
    Private hostLayout As DevExpress.XtraLayout.LayoutControl
    Private consultationRow As vellaLix.MPBF.ConsultationDataSet.ConsultationRow
    Private _clientName As String
    Private _appointmentDate As Date
    Private _consultationField As String
    Private _layoutItemName As String
    Private _title As String

    ''' <summary>
    ''' InitializeComponent must run first, because every WithEvents control field stays Nothing
    ''' until it is created there.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The container is Nothing when no component needed one, and it is only released on an
        ' explicit Dispose, not during finalization.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base call runs whatever disposing is, so the control's own resources are always
        ' released.
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets handlers bind to these items through Handles clauses.
    ''' </summary>
    Friend WithEvents LayoutControlItem33 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem34 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem35 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem36 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlGroup2 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlGroup3 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlGroup4 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlGroup5 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlGroup6 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents SpinEdit12 As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents LayoutControlItem37 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents txtScore As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents LayoutControlItem38 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem1 As DevExpress.XtraLayout.EmptySpaceItem
    ''' <summary>
    ''' The button sits inside the layout through btnPrintLayoutItem.
    ''' </summary>
    Friend WithEvents btnPrint As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents EmptySpaceItem2 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents btnPrintLayoutItem As DevExpress.XtraLayout.LayoutControlItem

End Class
