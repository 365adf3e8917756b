' Declares the designer-generated half of the BPRS user control, which takes part in the
' IPracticeControl contract: layout items, a print button, and private state for a host layout, a
' consultation row, client name, appointment date, a consultation field name, a layout item name
' and a title. Dispose releases the designer's component container before the base control cleans
' up.
Imports DevExpress.XtraEditors.DXErrorProvider
Imports vellaLix.MPBF
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class BPRS
    Inherits DevExpress.XtraEditors.XtraUserControl
    Implements IPracticeControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Components are released only on an explicit Dispose (disposing True), not during
        ' finalization, and the Nothing check covers a control that never created a container.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' Base disposal always runs, even when disposing is False, and only after the owned
        ' components are gone.
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets handlers attach to these items through Handles clauses.
    ''' </summary>
    Friend WithEvents LayoutControlItem46 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem47 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem48 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem49 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem50 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem51 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem52 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem53 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem54 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem1 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem2 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents btnPrint As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnPrintLayoutItem As DevExpress.XtraLayout.LayoutControlItem

    ''' <summary>
    ''' Dim at class level in a class makes these fields Private.
    ''' </summary>
    Dim hostLayout As DevExpress.XtraLayout.LayoutControl
    ''' <summary>
    ''' Holds a single ConsultationRow of ConsultationDataSet rather than the whole dataset.
    ''' </summary>
    Private consultationRow As ConsultationDataSet.ConsultationRow
    Dim _clientName As String
    Dim _appointmentDate As DateTime
    Dim _consultationField As String
    Dim _layoutItemName As String
    Dim _title As String
End Class
