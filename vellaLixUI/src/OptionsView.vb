' Declares fields for part of a designer-generated XtraForm that implements IOptions. They include
' editor controls, option objects for error reporting and secure messaging, a presenter reference,
' a starting tab and backing values for two settings.
Option Explicit On

Imports vellaLix.MPPresenter
Imports DevExpress.XtraLayout
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.DXErrorProvider
Imports DevExpress.XtraBars
Imports System.ComponentModel
Imports System.Windows.Forms.Design
Imports DevExpress.XtraScheduler
Imports DevExpress.XtraScheduler.UI
Imports System.Windows.Forms.VisualStyles

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Public Class OptionsView
    Inherits DevExpress.XtraEditors.XtraForm
    Implements vellaLix.MPPresenter.IOptions

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Declared WithEvents so methods can attach to these controls' events through Handles clauses.
    ''' </summary>
    Friend WithEvents LabelControl3 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents btnBodyChart As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents chkShowBodyChart As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents LabelControl7 As DevExpress.XtraEditors.LabelControl

    Private mailChimpOptions As MailChimp

    ''' <summary>
    ''' Fixed section and mode names, made Const so they cannot be reassigned at run time.
    ''' </summary>
    Private Const STR_Network As String = "Network"
    Private Const STR_Solo As String = "Solo"
    Private Const STR_Local As String = "Local"
    Private Const STR_Databases As String = "Databases"
    Private Const STR_Documents As String = "Documents"
    Private Const STR_Settings As String = "Settings"

    Private errorOptions As ErrorReportingOptions
    Private secureMessaging As SecureMessaging

    ''' <summary>
    ''' Remains Nothing until it is assigned.
    ''' </summary>
    Private presenter As vellaLix.MPPresenter.OptionsPresenter

    ''' <summary>
    ''' Until assigned, this holds the enum's zero value.
    ''' </summary>
    Private InitialTab As vellaLix.MPPresenter.ApplicationEnums.OptionsTab

    ''' <summary>
    ''' Starts as False, like any Boolean field.
    ''' </summary>
    Private _allPractitionersCanViewAllClients As Boolean

    ''' <summary>
    ''' Starts as Nothing, not as an empty string.
    ''' </summary>
    Private _divisionOfGeneralPractice As String

End Class
