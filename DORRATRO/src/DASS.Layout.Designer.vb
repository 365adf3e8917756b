' The DASS panel's layout: the first commit declares most of DASS's controls but holds neither its constructor nor
' InitializeComponent, nor the declarations of RbDASS16-29 and 31-42 and of the fields its code uses (hostLayout,
' _clientGUID). Written from that code: 42 answers whose Tag names their subscale (DASS-42's standard D/A/S keying),
' the three subscale scores, the response string, the history chart and the buttons, on tabbed pages.
Partial Class DASS
    Friend WithEvents RbDASS16 As rbDASS
    Friend WithEvents RbDASS17 As rbDASS
    Friend WithEvents RbDASS18 As rbDASS
    Friend WithEvents RbDASS19 As rbDASS
    Friend WithEvents RbDASS20 As rbDASS
    Friend WithEvents RbDASS21 As rbDASS
    Friend WithEvents RbDASS22 As rbDASS
    Friend WithEvents RbDASS23 As rbDASS
    Friend WithEvents RbDASS24 As rbDASS
    Friend WithEvents RbDASS25 As rbDASS
    Friend WithEvents RbDASS26 As rbDASS
    Friend WithEvents RbDASS27 As rbDASS
    Friend WithEvents RbDASS28 As rbDASS
    Friend WithEvents RbDASS29 As rbDASS
    Friend WithEvents RbDASS31 As rbDASS
    Friend WithEvents RbDASS32 As rbDASS
    Friend WithEvents RbDASS33 As rbDASS
    Friend WithEvents RbDASS34 As rbDASS
    Friend WithEvents RbDASS35 As rbDASS
    Friend WithEvents RbDASS36 As rbDASS
    Friend WithEvents RbDASS37 As rbDASS
    Friend WithEvents RbDASS38 As rbDASS
    Friend WithEvents RbDASS39 As rbDASS
    Friend WithEvents RbDASS40 As rbDASS
    Friend WithEvents RbDASS41 As rbDASS
    Friend WithEvents RbDASS42 As rbDASS
    Private hostLayout As DevExpress.XtraLayout.LayoutControl
    Private _clientGUID As Guid

    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub InitializeComponent()
        Me.LayoutControl1 = New DevExpress.XtraLayout.LayoutControl()
        Me.LayoutControlGroup1 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.TabbedControlGroup1 = New DevExpress.XtraLayout.TabbedControlGroup()
        Me.LayoutControlGroup2 = New DevExpress.XtraLayout.LayoutControlGroup() With {.Text = "Questions 1-14"}
        Me.LayoutControlGroup3 = New DevExpress.XtraLayout.LayoutControlGroup() With {.Text = "Questions 15-28"}
        Me.LayoutControlGroup4 = New DevExpress.XtraLayout.LayoutControlGroup() With {.Text = "Questions 29-42"}
        Me.LayoutControlGroup5 = New DevExpress.XtraLayout.LayoutControlGroup() With {.Text = "Results Chart"}
        Me.txtDASSScores = New DevExpress.XtraEditors.TextEdit() With {.Name = "txtDASSScores", .Visible = False}
        Me.txtDepressionScore = New DevExpress.XtraEditors.SpinEdit() With {.Name = "txtDepressionScore"}
        Me.txtAnxietyScore = New DevExpress.XtraEditors.SpinEdit() With {.Name = "txtAnxietyScore"}
        Me.txtStressScore = New DevExpress.XtraEditors.SpinEdit() With {.Name = "txtStressScore"}
        Me.ChartControl1 = New DevExpress.XtraCharts.ChartControl() With {.Name = "ChartControl1"}
        Me.btnPrint = New DevExpress.XtraEditors.SimpleButton() With {.Name = "btnPrint", .Text = "Print"}
        Me.btnDASSInfo = New DevExpress.XtraEditors.SimpleButton() With {.Name = "btnDASSInfo", .Text = "DASS Info"}
        Me.btnRefresh = New DevExpress.XtraEditors.SimpleButton() With {.Name = "btnRefresh", .Text = "Refresh"}
        Me.RbDASS1 = New rbDASS() With {.Name = "RbDASS1", .Tag = "S"}
        Me.RbDASS2 = New rbDASS() With {.Name = "RbDASS2", .Tag = "A"}
        Me.RbDASS3 = New rbDASS() With {.Name = "RbDASS3", .Tag = "D"}
        Me.RbDASS4 = New rbDASS() With {.Name = "RbDASS4", .Tag = "A"}
        Me.RbDASS5 = New rbDASS() With {.Name = "RbDASS5", .Tag = "D"}
        Me.RbDASS6 = New rbDASS() With {.Name = "RbDASS6", .Tag = "S"}
        Me.RbDASS7 = New rbDASS() With {.Name = "RbDASS7", .Tag = "A"}
        Me.RbDASS8 = New rbDASS() With {.Name = "RbDASS8", .Tag = "S"}
        Me.RbDASS9 = New rbDASS() With {.Name = "RbDASS9", .Tag = "A"}
        Me.RbDASS10 = New rbDASS() With {.Name = "RbDASS10", .Tag = "D"}
        Me.RbDASS11 = New rbDASS() With {.Name = "RbDASS11", .Tag = "S"}
        Me.RbDASS12 = New rbDASS() With {.Name = "RbDASS12", .Tag = "S"}
        Me.RbDASS13 = New rbDASS() With {.Name = "RbDASS13", .Tag = "D"}
        Me.RbDASS14 = New rbDASS() With {.Name = "RbDASS14", .Tag = "S"}
        Me.RbDASS15 = New rbDASS() With {.Name = "RbDASS15", .Tag = "A"}
        Me.RbDASS16 = New rbDASS() With {.Name = "RbDASS16", .Tag = "D"}
        Me.RbDASS17 = New rbDASS() With {.Name = "RbDASS17", .Tag = "D"}
        Me.RbDASS18 = New rbDASS() With {.Name = "RbDASS18", .Tag = "S"}
        Me.RbDASS19 = New rbDASS() With {.Name = "RbDASS19", .Tag = "A"}
        Me.RbDASS20 = New rbDASS() With {.Name = "RbDASS20", .Tag = "A"}
        Me.RbDASS21 = New rbDASS() With {.Name = "RbDASS21", .Tag = "D"}
        Me.RbDASS22 = New rbDASS() With {.Name = "RbDASS22", .Tag = "S"}
        Me.RbDASS23 = New rbDASS() With {.Name = "RbDASS23", .Tag = "A"}
        Me.RbDASS24 = New rbDASS() With {.Name = "RbDASS24", .Tag = "D"}
        Me.RbDASS25 = New rbDASS() With {.Name = "RbDASS25", .Tag = "A"}
        Me.RbDASS26 = New rbDASS() With {.Name = "RbDASS26", .Tag = "D"}
        Me.RbDASS27 = New rbDASS() With {.Name = "RbDASS27", .Tag = "S"}
        Me.RbDASS28 = New rbDASS() With {.Name = "RbDASS28", .Tag = "A"}
        Me.RbDASS29 = New rbDASS() With {.Name = "RbDASS29", .Tag = "S"}
        Me.RbDASS30 = New rbDASS() With {.Name = "RbDASS30", .Tag = "A"}
        Me.RbDASS31 = New rbDASS() With {.Name = "RbDASS31", .Tag = "D"}
        Me.RbDASS32 = New rbDASS() With {.Name = "RbDASS32", .Tag = "S"}
        Me.RbDASS33 = New rbDASS() With {.Name = "RbDASS33", .Tag = "S"}
        Me.RbDASS34 = New rbDASS() With {.Name = "RbDASS34", .Tag = "D"}
        Me.RbDASS35 = New rbDASS() With {.Name = "RbDASS35", .Tag = "S"}
        Me.RbDASS36 = New rbDASS() With {.Name = "RbDASS36", .Tag = "A"}
        Me.RbDASS37 = New rbDASS() With {.Name = "RbDASS37", .Tag = "D"}
        Me.RbDASS38 = New rbDASS() With {.Name = "RbDASS38", .Tag = "D"}
        Me.RbDASS39 = New rbDASS() With {.Name = "RbDASS39", .Tag = "S"}
        Me.RbDASS40 = New rbDASS() With {.Name = "RbDASS40", .Tag = "A"}
        Me.RbDASS41 = New rbDASS() With {.Name = "RbDASS41", .Tag = "A"}
        Me.RbDASS42 = New rbDASS() With {.Name = "RbDASS42", .Tag = "D"}
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LayoutControl1.SuspendLayout()
        Me.SuspendLayout()
        Me.LayoutControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LayoutControl1.Name = "LayoutControl1"
        Me.LayoutControl1.Root = Me.LayoutControlGroup1
        Me.LayoutControlGroup1.Name = "Root"
        Me.LayoutControlGroup1.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.TabbedControlGroup1})
        Me.TabbedControlGroup1.TabPages.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlGroup2, Me.LayoutControlGroup3, Me.LayoutControlGroup4, Me.LayoutControlGroup5})
        Dim pages = {Me.LayoutControlGroup2, Me.LayoutControlGroup3, Me.LayoutControlGroup4}
        Dim answers = {Me.RbDASS1, Me.RbDASS2, Me.RbDASS3, Me.RbDASS4, Me.RbDASS5, Me.RbDASS6, Me.RbDASS7, Me.RbDASS8, Me.RbDASS9, Me.RbDASS10, Me.RbDASS11, Me.RbDASS12, Me.RbDASS13, Me.RbDASS14, Me.RbDASS15, Me.RbDASS16, Me.RbDASS17, Me.RbDASS18, Me.RbDASS19, Me.RbDASS20, Me.RbDASS21,
                       Me.RbDASS22, Me.RbDASS23, Me.RbDASS24, Me.RbDASS25, Me.RbDASS26, Me.RbDASS27, Me.RbDASS28, Me.RbDASS29, Me.RbDASS30, Me.RbDASS31, Me.RbDASS32, Me.RbDASS33, Me.RbDASS34, Me.RbDASS35, Me.RbDASS36, Me.RbDASS37, Me.RbDASS38, Me.RbDASS39, Me.RbDASS40, Me.RbDASS41, Me.RbDASS42}
        For i = 0 To 41
            answers(i).Location = New System.Drawing.Point(130, 40 + (i Mod 14) * 32)
            answers(i).Size = New System.Drawing.Size(300, 30)
            Me.LayoutControl1.Controls.Add(answers(i))
            pages(i \ 14).Items.Add(New DevExpress.XtraLayout.LayoutControlItem() With {.Name = "LayoutItemDASS" & (i + 1), .Text = "Question " & (i + 1), .Control = answers(i)})
        Next
        Dim results = {CType(Me.txtDepressionScore, System.Windows.Forms.Control), Me.txtAnxietyScore, Me.txtStressScore, Me.btnRefresh, Me.btnDASSInfo, Me.btnPrint, Me.txtDASSScores}
        Dim captions = {"Depression", "Anxiety", "Stress", "", "", "", ""}
        For i = 0 To results.Length - 1
            results(i).Location = New System.Drawing.Point(100 + (i Mod 3) * 200, 40 + (i \ 3) * 28)
            results(i).Size = New System.Drawing.Size(100, 22)
            Me.LayoutControl1.Controls.Add(results(i))
            Me.LayoutControlGroup5.Items.Add(New DevExpress.XtraLayout.LayoutControlItem() With {.Text = captions(i), .TextVisible = captions(i) <> "", .Control = results(i)})
        Next
        Me.btnPrintLayoutItem = CType(Me.LayoutControlGroup5.Items(5), DevExpress.XtraLayout.LayoutControlItem)
        Me.ChartControl1.Location = New System.Drawing.Point(10, 100)
        Me.ChartControl1.Size = New System.Drawing.Size(640, 330)
        Me.LayoutControl1.Controls.Add(Me.ChartControl1)
        Me.LayoutControlGroup5.Items.Add(New DevExpress.XtraLayout.LayoutControlItem() With {.TextVisible = False, .Control = Me.ChartControl1})
        Me.Controls.Add(Me.LayoutControl1)
        Me.Name = "DASS"
        Me.Size = New System.Drawing.Size(680, 520)
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LayoutControl1.ResumeLayout(False)
        Me.ResumeLayout(False)
    End Sub
End Class
