' Stand-in for DevExpress.XtraEditors.LabelControl: a Windows Forms Label that takes its font, colours and image from its Appearance.
Imports System.Drawing
Imports System.Windows.Forms
Imports DevExpress.Utils

Namespace DevExpress.XtraEditors
    Public Class LabelControl
        Inherits Label

        Public ReadOnly Property Appearance As New AppearanceObject
        Private _autoSizeMode As LabelAutoSizeMode

        ' By default the label sizes itself to its text, on one line.
        Public Sub New()
            AutoSize = True
        End Sub

        ' No border by default; any other border style draws a plain line round the label.
        Private _borderStyle As DevExpress.XtraEditors.Controls.BorderStyles
        Public Shadows Property BorderStyle As DevExpress.XtraEditors.Controls.BorderStyles
            Get
                Return _borderStyle
            End Get
            Set(ByVal value As DevExpress.XtraEditors.Controls.BorderStyles)
                _borderStyle = value
                MyBase.BorderStyle = If(value = DevExpress.XtraEditors.Controls.BorderStyles.Default OrElse value = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder, System.Windows.Forms.BorderStyle.None, System.Windows.Forms.BorderStyle.FixedSingle)
            End Set
        End Property

        Public Property AutoSizeMode As LabelAutoSizeMode
            Get
                Return _autoSizeMode
            End Get
            Set(ByVal value As LabelAutoSizeMode)
                _autoSizeMode = value
                AutoSize = (value = LabelAutoSizeMode.Default)
            End Set
        End Property

        Public Property ImageAlignToText As ImageAlignToText
        Public Property StyleController As IStyleController
        Public Property SuperTip As SuperToolTip
        ''' <summary>
        ''' AllowHtmlString and the Line settings are only stored here: no HTML tags are read and no
        ''' line is drawn, where DevExpress does both.
        ''' </summary>
        Public Property AllowHtmlString As Boolean
        Public Property LineVisible As Boolean
        Public Property LineLocation As LineLocation
        Public Property LineColor As Color
        Public Property LineOrientation As LabelLineOrientation

        ''' <summary>
        ''' Appearance is copied to the label only once, when its handle is created, so later
        ''' changes to Appearance leave a shown label as it was, unlike DevExpress, which repaints
        ''' on each change.
        ''' </summary>
        Protected Overrides Sub OnHandleCreated(ByVal e As EventArgs)
            If Appearance.Font IsNot Nothing Then Font = Appearance.Font
            If Not Appearance.ForeColor.IsEmpty Then ForeColor = Appearance.ForeColor
            If Not Appearance.BackColor.IsEmpty Then BackColor = Appearance.BackColor
            If Appearance.Image IsNot Nothing Then
                Image = Appearance.Image
                ImageAlign = ContentAlignment.MiddleLeft
                Padding = New Padding(Appearance.Image.Width + 4, 0, 0, 0)
            End If
            If Appearance.TextOptions.HAlignment = HorzAlignment.Center Then TextAlign = ContentAlignment.MiddleCenter
            MyBase.OnHandleCreated(e)
            If AutoSizeMode = LabelAutoSizeMode.Vertical Then Height = Math.Max(Height, GetPreferredSize(New Size(Width, 0)).Height)
        End Sub
    End Class
End Namespace
