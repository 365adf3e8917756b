<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SplashForm
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SplashForm))
        Me.PictureEdit3 = New DevExpress.XtraEditors.PictureEdit()
        Me.Version = New DevExpress.XtraEditors.LabelControl()
        Me.Copyright = New DevExpress.XtraEditors.LabelControl()
        Me.MarqueeProgressBarControl1 = New DevExpress.XtraEditors.MarqueeProgressBarControl()
        CType(Me.PictureEdit3.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MarqueeProgressBarControl1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PictureEdit3
        '
        Me.PictureEdit3.EditValue = My.Resources.Resources.vellalixlogoXmas
        Me.PictureEdit3.Location = New System.Drawing.Point(-31, 4)
        Me.PictureEdit3.Name = "PictureEdit3"
        Me.PictureEdit3.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.PictureEdit3.Size = New System.Drawing.Size(482, 148)
        Me.PictureEdit3.TabIndex = 2
        '
        'Version
        '
        Me.Version.Appearance.Font = New System.Drawing.Font("Nina", 8.25!)
        Me.Version.Appearance.Options.UseFont = True
        Me.Version.Location = New System.Drawing.Point(160, 151)
        Me.Version.Name = "Version"
        Me.Version.Size = New System.Drawing.Size(127, 13)
        Me.Version.TabIndex = 3
        Me.Version.Text = "Version {0}.{1}.{2}.{3} ({4})"
        '
        'Copyright
        '
        Me.Copyright.Appearance.Font = New System.Drawing.Font("Nina", 8.25!)
        Me.Copyright.Appearance.Options.UseFont = True
        Me.Copyright.Location = New System.Drawing.Point(160, 165)
        Me.Copyright.Name = "Copyright"
        Me.Copyright.Size = New System.Drawing.Size(40, 13)
        Me.Copyright.TabIndex = 4
        Me.Copyright.Text = "Copyright"
        '
        'MarqueeProgressBarControl1
        '
        Me.MarqueeProgressBarControl1.EditValue = ""
        Me.MarqueeProgressBarControl1.Location = New System.Drawing.Point(-1, 184)
        Me.MarqueeProgressBarControl1.Name = "MarqueeProgressBarControl1"
        Me.MarqueeProgressBarControl1.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.MarqueeProgressBarControl1.Properties.ShowTitle = True
        Me.MarqueeProgressBarControl1.Size = New System.Drawing.Size(427, 23)
        Me.MarqueeProgressBarControl1.TabIndex = 5
        '
        'SplashForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(426, 207)
        Me.ControlBox = False
        Me.Controls.Add(Me.MarqueeProgressBarControl1)
        Me.Controls.Add(Me.Version)
        Me.Controls.Add(Me.PictureEdit3)
        Me.Controls.Add(Me.Copyright)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(486, 463)
        Me.MinimizeBox = False
        Me.Name = "SplashForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.TopMost = True
        CType(Me.PictureEdit3.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MarqueeProgressBarControl1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents PictureEdit3 As DevExpress.XtraEditors.PictureEdit
    Friend WithEvents Version As DevExpress.XtraEditors.LabelControl
    Friend WithEvents Copyright As DevExpress.XtraEditors.LabelControl
    Friend WithEvents MarqueeProgressBarControl1 As DevExpress.XtraEditors.MarqueeProgressBarControl

End Class
