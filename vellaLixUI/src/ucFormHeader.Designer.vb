<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucFormHeader
    Inherits DevExpress.XtraEditors.XtraUserControl

    'UserControl overrides dispose to clean up the component list.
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucFormHeader))
        Me.bmMain = New DevExpress.XtraBars.BarManager()
        Me.mainBar = New DevExpress.XtraBars.Bar()
        Me.bbiTitle = New DevExpress.XtraBars.BarStaticItem()
        Me.bbiCustomizeLayout = New DevExpress.XtraBars.BarButtonItem()
        Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlRight = New DevExpress.XtraBars.BarDockControl()
        Me.BarStaticItem1 = New DevExpress.XtraBars.BarStaticItem()
        CType(Me.bmMain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'bmMain
        '
        Me.bmMain.Bars.AddRange(New DevExpress.XtraBars.Bar() {Me.mainBar})
        Me.bmMain.DockControls.Add(Me.barDockControlTop)
        Me.bmMain.DockControls.Add(Me.barDockControlBottom)
        Me.bmMain.DockControls.Add(Me.barDockControlLeft)
        Me.bmMain.DockControls.Add(Me.barDockControlRight)
        Me.bmMain.Form = Me
        Me.bmMain.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.bbiTitle, Me.bbiCustomizeLayout, Me.BarStaticItem1})
        Me.bmMain.MainMenu = Me.mainBar
        Me.bmMain.MaxItemId = 3
        '
        'mainBar
        '
        Me.mainBar.BarName = "Main menu"
        Me.mainBar.DockCol = 0
        Me.mainBar.DockRow = 0
        Me.mainBar.DockStyle = DevExpress.XtraBars.BarDockStyle.Top
        Me.mainBar.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.BarStaticItem1), New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, Me.bbiTitle, DevExpress.XtraBars.BarItemPaintStyle.Caption), New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, Me.bbiCustomizeLayout, "", True, True, True, 0, Nothing, DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph)})
        Me.mainBar.OptionsBar.AllowQuickCustomization = False
        Me.mainBar.OptionsBar.DrawDragBorder = False
        Me.mainBar.OptionsBar.MultiLine = True
        Me.mainBar.OptionsBar.UseWholeRow = True
        Me.mainBar.Text = "Main menu"
        '
        'bbiTitle
        '
        Me.bbiTitle.Appearance.Font = New System.Drawing.Font("Tahoma", 16.0!)
        Me.bbiTitle.Appearance.Options.UseFont = True
        Me.bbiTitle.Caption = "Form Title"
        Me.bbiTitle.Glyph = CType(resources.GetObject("bbiTitle.Glyph"), System.Drawing.Image)
        Me.bbiTitle.Id = 0
        Me.bbiTitle.Name = "bbiTitle"
        Me.bbiTitle.TextAlignment = System.Drawing.StringAlignment.Near
        '
        'bbiCustomizeLayout
        '
        Me.bbiCustomizeLayout.Alignment = DevExpress.XtraBars.BarItemLinkAlignment.Right
        Me.bbiCustomizeLayout.Caption = "Customize Layout"
        Me.bbiCustomizeLayout.Glyph = CType(resources.GetObject("bbiCustomizeLayout.Glyph"), System.Drawing.Image)
        Me.bbiCustomizeLayout.Id = 1
        Me.bbiCustomizeLayout.Name = "bbiCustomizeLayout"
        '
        'barDockControlTop
        '
        Me.barDockControlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.barDockControlTop.Location = New System.Drawing.Point(0, 0)
        Me.barDockControlTop.Size = New System.Drawing.Size(667, 30)
        '
        'barDockControlBottom
        '
        Me.barDockControlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.barDockControlBottom.Location = New System.Drawing.Point(0, 79)
        Me.barDockControlBottom.Size = New System.Drawing.Size(667, 0)
        '
        'barDockControlLeft
        '
        Me.barDockControlLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.barDockControlLeft.Location = New System.Drawing.Point(0, 30)
        Me.barDockControlLeft.Size = New System.Drawing.Size(0, 49)
        '
        'barDockControlRight
        '
        Me.barDockControlRight.Dock = System.Windows.Forms.DockStyle.Right
        Me.barDockControlRight.Location = New System.Drawing.Point(667, 30)
        Me.barDockControlRight.Size = New System.Drawing.Size(0, 49)
        '
        'BarStaticItem1
        '
        Me.BarStaticItem1.Caption = " "
        Me.BarStaticItem1.Id = 2
        Me.BarStaticItem1.Name = "BarStaticItem1"
        Me.BarStaticItem1.TextAlignment = System.Drawing.StringAlignment.Near
        '
        'ucFormHeader
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.barDockControlLeft)
        Me.Controls.Add(Me.barDockControlRight)
        Me.Controls.Add(Me.barDockControlBottom)
        Me.Controls.Add(Me.barDockControlTop)
        Me.Name = "ucFormHeader"
        Me.Size = New System.Drawing.Size(667, 79)
        CType(Me.bmMain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents bmMain As DevExpress.XtraBars.BarManager
    Friend WithEvents mainBar As DevExpress.XtraBars.Bar
    Friend WithEvents bbiTitle As DevExpress.XtraBars.BarStaticItem
    Friend WithEvents bbiCustomizeLayout As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents barDockControlTop As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlBottom As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlLeft As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlRight As DevExpress.XtraBars.BarDockControl
    Friend WithEvents BarStaticItem1 As DevExpress.XtraBars.BarStaticItem

End Class
