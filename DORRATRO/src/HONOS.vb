' Defines part of the HONOS user control, a DevExpress XtraUserControl that implements
' IPracticeControl. It holds the layout items and refresh button the designer creates, plus
' private state: a host LayoutControl, a consultation row, a client history row, a client name, an
' appointment date and three strings. The constructor builds the designer's controls, and Dispose
' releases the designer's component container before the base control disposes itself.
Imports DevExpress.XtraCharts
Imports DevExpress.XtraGrid.Columns
Imports vellaLix.MPBF.ConsultationDataSet
Imports vellaLix.MPBF.ClientHistoryDataSet
Imports DevExpress.XtraLayout

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class HONOS
    Inherits DevExpress.XtraEditors.XtraUserControl
    Implements IPracticeControl

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets handlers attach to these items through Handles clauses; each field stays
    ''' Nothing until InitializeComponent assigns it.
    ''' </summary>
    Friend WithEvents LayoutControlItem32 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem33 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem25 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem27 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem13 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem14 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem15 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem16 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem17 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem18 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem19 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem20 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem21 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem26 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem28 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem36 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem41 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem42 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem2 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents beRefresh As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents LayoutControlItem37 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem3 As DevExpress.XtraLayout.EmptySpaceItem

    ''' <summary>
    ''' Neither the constructor nor Dispose sets these fields, so they start as Nothing, or
    ''' DateTime.MinValue for the date.
    ''' </summary>
    Private hostLayout As LayoutControl
    Private consultationRow As ConsultationRow
    Private _ClientHistoryRow As ClientHistoryRow
    Private _clientName As String
    Private _appointmentDate As DateTime
    Private _consultationField As String
    Private _layoutItemName As String
    Private _title As String

    ''' <summary>
    ''' InitializeComponent must run first, because the designer fields stay Nothing until it
    ''' assigns them.
    ''' </summary>
    Sub New()
        InitializeComponent()

    End Sub

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block ensures the base control is disposed even if disposing the components
        ' throws.
        Try
            ' Components are released only on an explicit Dispose, not from the finalizer, and the
            ' Nothing check avoids a NullReferenceException when the designer created no
            ' container.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
