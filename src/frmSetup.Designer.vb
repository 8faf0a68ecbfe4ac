<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmSetup
    Inherits System.Windows.Forms.Form

    'Form은 Dispose를 재정의하여 구성 요소 목록을 정리합니다.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows Form 디자이너에 필요합니다.
    Private components As System.ComponentModel.IContainer

    '참고: 다음 프로시저는 Windows Form 디자이너에 필요합니다.
    '수정하려면 Windows Form 디자이너를 사용하십시오.  
    '코드 편집기를 사용하여 수정하지 마십시오.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSetup))
        Me.OpenDlg = New System.Windows.Forms.OpenFileDialog()
        Me.cmdExit = New DevComponents.DotNetBar.ButtonX()
        Me.cmdCancel = New DevComponents.DotNetBar.ButtonX()
        Me.btnUpdate = New DevComponents.DotNetBar.ButtonItem()
        Me.btnInstall = New DevComponents.DotNetBar.ButtonItem()
        Me.btnSaveSuClientToServer = New DevComponents.DotNetBar.ButtonItem()
        Me.cmdSave = New DevComponents.DotNetBar.ButtonX()
        Me.txtSetupPassword = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.imgSign = New System.Windows.Forms.PictureBox()
        Me.optSaup = New System.Windows.Forms.RadioButton()
        Me.optIlban = New System.Windows.Forms.RadioButton()
        Me.cmbKwamok = New System.Windows.Forms.ComboBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.LabelX1 = New DevComponents.DotNetBar.LabelX()
        Me.sprSetup = New FarPoint.Win.Spread.FpSpread()
        Me.SheetView1 = New FarPoint.Win.Spread.SheetView()
        Me.SheetView2 = New FarPoint.Win.Spread.SheetView()
        Me.SheetView3 = New FarPoint.Win.Spread.SheetView()
        Me.btnShortCut = New DevExpress.XtraEditors.SimpleButton()
        Me.Panel2.SuspendLayout()
        CType(Me.imgSign, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        CType(Me.sprSetup, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SheetView1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SheetView2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SheetView3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'OpenDlg
        '
        Me.OpenDlg.FileName = "OpenFileDialog1"
        '
        'cmdExit
        '
        Me.cmdExit.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.cmdExit.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdExit.ColorTable = DevComponents.DotNetBar.eButtonColor.Flat
        Me.cmdExit.Location = New System.Drawing.Point(918, 14)
        Me.cmdExit.Name = "cmdExit"
        Me.cmdExit.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor()
        Me.cmdExit.Size = New System.Drawing.Size(87, 38)
        Me.cmdExit.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
        Me.cmdExit.Symbol = ChrW(&HF011)
        Me.cmdExit.SymbolColor = System.Drawing.Color.Red
        Me.cmdExit.TabIndex = 9
        Me.cmdExit.Text = "종료&E"
        '
        'cmdCancel
        '
        Me.cmdCancel.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.cmdCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdCancel.ColorTable = DevComponents.DotNetBar.eButtonColor.Flat
        Me.cmdCancel.Location = New System.Drawing.Point(830, 14)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor()
        Me.cmdCancel.Size = New System.Drawing.Size(87, 38)
        Me.cmdCancel.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
        Me.cmdCancel.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.btnUpdate, Me.btnInstall, Me.btnSaveSuClientToServer})
        Me.cmdCancel.Symbol = ChrW(&HF01E)
        Me.cmdCancel.TabIndex = 8
        Me.cmdCancel.Text = "취소&C"
        '
        'btnUpdate
        '
        Me.btnUpdate.GlobalItem = False
        Me.btnUpdate.Name = "btnUpdate"
        Me.btnUpdate.Text = "프로그램업데이트"
        '
        'btnInstall
        '
        Me.btnInstall.ForeColor = System.Drawing.Color.Red
        Me.btnInstall.GlobalItem = False
        Me.btnInstall.Name = "btnInstall"
        Me.btnInstall.Text = "프로그램 재설치"
        '
        'btnSaveSuClientToServer
        '
        Me.btnSaveSuClientToServer.GlobalItem = False
        Me.btnSaveSuClientToServer.Name = "btnSaveSuClientToServer"
        Me.btnSaveSuClientToServer.Text = "서버에 SuClient정보 저장"
        Me.btnSaveSuClientToServer.Visible = False
        '
        'cmdSave
        '
        Me.cmdSave.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.cmdSave.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdSave.ColorTable = DevComponents.DotNetBar.eButtonColor.Flat
        Me.cmdSave.Location = New System.Drawing.Point(742, 14)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor()
        Me.cmdSave.Size = New System.Drawing.Size(87, 38)
        Me.cmdSave.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
        Me.cmdSave.Symbol = ChrW(&HF0C7)
        Me.cmdSave.TabIndex = 7
        Me.cmdSave.Text = "저장&S"
        '
        'txtSetupPassword
        '
        Me.txtSetupPassword.Font = New System.Drawing.Font("굴림", 11.0!)
        Me.txtSetupPassword.Location = New System.Drawing.Point(601, 8)
        Me.txtSetupPassword.Name = "txtSetupPassword"
        Me.txtSetupPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtSetupPassword.Size = New System.Drawing.Size(132, 24)
        Me.txtSetupPassword.TabIndex = 6
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("굴림", 11.0!, System.Drawing.FontStyle.Bold)
        Me.Label2.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label2.Location = New System.Drawing.Point(511, 13)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(84, 15)
        Me.Label2.TabIndex = 5
        Me.Label2.Text = "PassWord"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("굴림", 11.0!, System.Drawing.FontStyle.Bold)
        Me.Label1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label1.Location = New System.Drawing.Point(275, 13)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(72, 15)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "Set Data"
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.imgSign)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel2.Location = New System.Drawing.Point(0, 66)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(1008, 18)
        Me.Panel2.TabIndex = 10
        '
        'imgSign
        '
        Me.imgSign.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.imgSign.Location = New System.Drawing.Point(12, -22)
        Me.imgSign.Name = "imgSign"
        Me.imgSign.Size = New System.Drawing.Size(100, 50)
        Me.imgSign.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.imgSign.TabIndex = 11
        Me.imgSign.TabStop = False
        Me.imgSign.Visible = False
        '
        'optSaup
        '
        Me.optSaup.AutoSize = True
        Me.optSaup.Font = New System.Drawing.Font("굴림", 11.0!, System.Drawing.FontStyle.Bold)
        Me.optSaup.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.optSaup.Location = New System.Drawing.Point(128, 36)
        Me.optSaup.Name = "optSaup"
        Me.optSaup.Size = New System.Drawing.Size(111, 19)
        Me.optSaup.TabIndex = 3
        Me.optSaup.Text = "사업자 정보"
        Me.optSaup.UseVisualStyleBackColor = True
        '
        'optIlban
        '
        Me.optIlban.AutoSize = True
        Me.optIlban.Checked = True
        Me.optIlban.Font = New System.Drawing.Font("굴림", 11.0!, System.Drawing.FontStyle.Bold)
        Me.optIlban.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.optIlban.Location = New System.Drawing.Point(128, 11)
        Me.optIlban.Name = "optIlban"
        Me.optIlban.Size = New System.Drawing.Size(121, 19)
        Me.optIlban.TabIndex = 2
        Me.optIlban.TabStop = True
        Me.optIlban.Text = "프로그램정보"
        Me.optIlban.UseVisualStyleBackColor = True
        '
        'cmbKwamok
        '
        Me.cmbKwamok.Font = New System.Drawing.Font("굴림", 11.0!)
        Me.cmbKwamok.FormattingEnabled = True
        Me.cmbKwamok.Location = New System.Drawing.Point(353, 9)
        Me.cmbKwamok.Name = "cmbKwamok"
        Me.cmbKwamok.Size = New System.Drawing.Size(152, 23)
        Me.cmbKwamok.TabIndex = 1
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.btnShortCut)
        Me.Panel1.Controls.Add(Me.cmdExit)
        Me.Panel1.Controls.Add(Me.cmdCancel)
        Me.Panel1.Controls.Add(Me.cmdSave)
        Me.Panel1.Controls.Add(Me.txtSetupPassword)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.optSaup)
        Me.Panel1.Controls.Add(Me.optIlban)
        Me.Panel1.Controls.Add(Me.cmbKwamok)
        Me.Panel1.Controls.Add(Me.LabelX1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1008, 66)
        Me.Panel1.TabIndex = 9
        '
        'LabelX1
        '
        Me.LabelX1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX1.Dock = System.Windows.Forms.DockStyle.Left
        Me.LabelX1.Font = New System.Drawing.Font("굴림", 20.0!, System.Drawing.FontStyle.Bold)
        Me.LabelX1.ForeColor = System.Drawing.Color.SeaGreen
        Me.LabelX1.Location = New System.Drawing.Point(0, 0)
        Me.LabelX1.Name = "LabelX1"
        Me.LabelX1.Size = New System.Drawing.Size(122, 66)
        Me.LabelX1.TabIndex = 0
        Me.LabelX1.Text = "환경설정"
        '
        'sprSetup
        '
        Me.sprSetup.AccessibleDescription = "sprSetup, Sheet3, Row 0, Column 0, "
        Me.sprSetup.Dock = System.Windows.Forms.DockStyle.Fill
        Me.sprSetup.EditModeReplace = True
        Me.sprSetup.Font = New System.Drawing.Font("굴림체", 9.0!)
        Me.sprSetup.Location = New System.Drawing.Point(0, 84)
        Me.sprSetup.Name = "sprSetup"
        Me.sprSetup.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.SheetView1, Me.SheetView2, Me.SheetView3})
        Me.sprSetup.Size = New System.Drawing.Size(1008, 646)
        Me.sprSetup.TabIndex = 12
        Me.sprSetup.TabStripRatio = 0.262614678899083R
        Me.sprSetup.TextTipPolicy = FarPoint.Win.Spread.TextTipPolicy.Fixed
        Me.sprSetup.SetActiveViewport(1, -1, -1)
        Me.sprSetup.SetActiveViewport(2, -1, -1)
        '
        'SheetView1
        '
        Me.SheetView1.Reset()
        Me.SheetView1.SheetName = "Sheet1"
        Me.SheetView1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.SheetView1.ColumnCount = 0
        Me.SheetView1.RowCount = 1
        Me.SheetView1.ActiveColumnIndex = -1
        Me.SheetView1.ActiveRowIndex = -1
        Me.SheetView1.ColumnFooter.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.SheetView1.ColumnFooter.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.SheetView1.ColumnFooter.DefaultStyle.Locked = False
        Me.SheetView1.ColumnFooterSheetCornerStyle.BackColor = System.Drawing.Color.Empty
        Me.SheetView1.ColumnFooterSheetCornerStyle.ForeColor = System.Drawing.Color.Empty
        Me.SheetView1.ColumnFooterSheetCornerStyle.Locked = False
        Me.SheetView1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.SheetView1.ColumnHeader.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.SheetView1.ColumnHeader.DefaultStyle.Locked = False
        Me.SheetView1.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.SheetView1.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.SheetView1.DefaultStyle.Locked = False
        Me.SheetView1.FilterBar.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.SheetView1.FilterBar.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.SheetView1.FilterBar.DefaultStyle.Locked = False
        Me.SheetView1.FilterBarHeaderStyle.BackColor = System.Drawing.Color.Empty
        Me.SheetView1.FilterBarHeaderStyle.ForeColor = System.Drawing.Color.Empty
        Me.SheetView1.FilterBarHeaderStyle.Locked = False
        Me.SheetView1.RowHeader.Columns.Default.Resizable = False
        Me.SheetView1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.SheetView1.RowHeader.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.SheetView1.RowHeader.DefaultStyle.Locked = False
        Me.SheetView1.Rows.Default.Height = 40.0!
        Me.SheetView1.SheetCornerStyle.BackColor = System.Drawing.Color.Empty
        Me.SheetView1.SheetCornerStyle.ForeColor = System.Drawing.Color.Empty
        Me.SheetView1.SheetCornerStyle.Locked = False
        Me.SheetView1.SheetCornerStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.SheetView1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'SheetView2
        '
        Me.SheetView2.Reset()
        Me.SheetView2.SheetName = "Sheet2"
        Me.SheetView2.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.SheetView2.ColumnCount = 0
        Me.SheetView2.RowCount = 0
        Me.SheetView2.ActiveColumnIndex = -1
        Me.SheetView2.ActiveRowIndex = -1
        Me.SheetView2.ColumnFooter.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.SheetView2.ColumnFooter.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.SheetView2.ColumnFooter.DefaultStyle.Locked = False
        Me.SheetView2.ColumnFooterSheetCornerStyle.BackColor = System.Drawing.Color.Empty
        Me.SheetView2.ColumnFooterSheetCornerStyle.ForeColor = System.Drawing.Color.Empty
        Me.SheetView2.ColumnFooterSheetCornerStyle.Locked = False
        Me.SheetView2.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.SheetView2.ColumnHeader.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.SheetView2.ColumnHeader.DefaultStyle.Locked = False
        Me.SheetView2.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.SheetView2.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.SheetView2.DefaultStyle.Locked = False
        Me.SheetView2.FilterBar.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.SheetView2.FilterBar.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.SheetView2.FilterBar.DefaultStyle.Locked = False
        Me.SheetView2.FilterBarHeaderStyle.BackColor = System.Drawing.Color.Empty
        Me.SheetView2.FilterBarHeaderStyle.ForeColor = System.Drawing.Color.Empty
        Me.SheetView2.FilterBarHeaderStyle.Locked = False
        Me.SheetView2.RowHeader.Columns.Default.Resizable = False
        Me.SheetView2.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.SheetView2.RowHeader.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.SheetView2.RowHeader.DefaultStyle.Locked = False
        Me.SheetView2.SheetCornerStyle.BackColor = System.Drawing.Color.Empty
        Me.SheetView2.SheetCornerStyle.ForeColor = System.Drawing.Color.Empty
        Me.SheetView2.SheetCornerStyle.Locked = False
        Me.SheetView2.SheetCornerStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.SheetView2.Visible = False
        Me.SheetView2.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'SheetView3
        '
        Me.SheetView3.Reset()
        Me.SheetView3.SheetName = "Sheet3"
        Me.SheetView3.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.SheetView3.ColumnCount = 1
        Me.SheetView3.RowCount = 0
        Me.SheetView3.ActiveColumnIndex = -1
        Me.SheetView3.ActiveRowIndex = -1
        Me.SheetView3.ColumnFooter.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.SheetView3.ColumnFooter.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.SheetView3.ColumnFooter.DefaultStyle.Locked = False
        Me.SheetView3.ColumnFooterSheetCornerStyle.BackColor = System.Drawing.Color.Empty
        Me.SheetView3.ColumnFooterSheetCornerStyle.ForeColor = System.Drawing.Color.Empty
        Me.SheetView3.ColumnFooterSheetCornerStyle.Locked = False
        Me.SheetView3.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.SheetView3.ColumnHeader.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.SheetView3.ColumnHeader.DefaultStyle.Locked = False
        Me.SheetView3.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.SheetView3.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.SheetView3.DefaultStyle.Locked = False
        Me.SheetView3.FilterBar.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.SheetView3.FilterBar.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.SheetView3.FilterBar.DefaultStyle.Locked = False
        Me.SheetView3.FilterBarHeaderStyle.BackColor = System.Drawing.Color.Empty
        Me.SheetView3.FilterBarHeaderStyle.ForeColor = System.Drawing.Color.Empty
        Me.SheetView3.FilterBarHeaderStyle.Locked = False
        Me.SheetView3.RowHeader.Columns.Default.Resizable = False
        Me.SheetView3.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.SheetView3.RowHeader.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.SheetView3.RowHeader.DefaultStyle.Locked = False
        Me.SheetView3.SheetCornerStyle.BackColor = System.Drawing.Color.Empty
        Me.SheetView3.SheetCornerStyle.ForeColor = System.Drawing.Color.Empty
        Me.SheetView3.SheetCornerStyle.Locked = False
        Me.SheetView3.SheetCornerStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.SheetView3.Visible = False
        Me.SheetView3.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'btnShortCut
        '
        Me.btnShortCut.Appearance.Font = New System.Drawing.Font("맑은 고딕", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.btnShortCut.Appearance.Options.UseFont = True
        Me.btnShortCut.Location = New System.Drawing.Point(278, 35)
        Me.btnShortCut.Name = "btnShortCut"
        Me.btnShortCut.Size = New System.Drawing.Size(150, 23)
        Me.btnShortCut.TabIndex = 10
        Me.btnShortCut.Text = "바탕화면 바로가기 추가"
        '
        'frmSetup
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1008, 730)
        Me.Controls.Add(Me.sprSetup)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximumSize = New System.Drawing.Size(2500, 1500)
        Me.Name = "frmSetup"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "환경설정"
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        CType(Me.imgSign, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.sprSetup, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SheetView1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SheetView2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SheetView3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents OpenDlg As OpenFileDialog
    Friend WithEvents cmdExit As DevComponents.DotNetBar.ButtonX
    Friend WithEvents cmdCancel As DevComponents.DotNetBar.ButtonX
    Friend WithEvents cmdSave As DevComponents.DotNetBar.ButtonX
    Friend WithEvents txtSetupPassword As TextBox
    Friend WithEvents Label2 As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents Panel2 As Panel
    Friend WithEvents optSaup As RadioButton
    Friend WithEvents optIlban As RadioButton
    Friend WithEvents cmbKwamok As ComboBox
    Friend WithEvents Panel1 As Panel
    Friend WithEvents LabelX1 As DevComponents.DotNetBar.LabelX
    Friend WithEvents sprSetup As FarPoint.Win.Spread.FpSpread
    Friend WithEvents SheetView1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents SheetView2 As FarPoint.Win.Spread.SheetView
    Friend WithEvents SheetView3 As FarPoint.Win.Spread.SheetView
    Friend WithEvents imgSign As PictureBox
    Friend WithEvents btnUpdate As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents btnInstall As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents btnSaveSuClientToServer As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents btnShortCut As DevExpress.XtraEditors.SimpleButton
End Class
