<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmCsSetup
    Inherits DevComponents.DotNetBar.OfficeForm

    'Form은 Dispose를 재정의하여 구성 요소 목록을 정리합니다.
    <System.Diagnostics.DebuggerNonUserCode()> _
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
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmCsSetup))
        Me.PanelEx1 = New DevComponents.DotNetBar.PanelEx()
        Me.btnSearch = New DevComponents.DotNetBar.ButtonX()
        Me.btnSave = New DevComponents.DotNetBar.ButtonX()
        Me.btnExit = New DevComponents.DotNetBar.ButtonX()
        Me.txtComName = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.LabelX2 = New DevComponents.DotNetBar.LabelX()
        Me.txtYoyangKiho = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.LabelX1 = New DevComponents.DotNetBar.LabelX()
        Me.sprSetup = New FarPoint.Win.Spread.FpSpread()
        Me.SheetView1 = New FarPoint.Win.Spread.SheetView()
        Me.SheetView2 = New FarPoint.Win.Spread.SheetView()
        Me.SheetView3 = New FarPoint.Win.Spread.SheetView()
        Me.PanelEx1.SuspendLayout()
        CType(Me.sprSetup, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SheetView1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SheetView2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SheetView3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PanelEx1
        '
        Me.PanelEx1.CanvasColor = System.Drawing.SystemColors.Control
        Me.PanelEx1.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.PanelEx1.Controls.Add(Me.btnSearch)
        Me.PanelEx1.Controls.Add(Me.btnSave)
        Me.PanelEx1.Controls.Add(Me.btnExit)
        Me.PanelEx1.Controls.Add(Me.txtComName)
        Me.PanelEx1.Controls.Add(Me.LabelX2)
        Me.PanelEx1.Controls.Add(Me.txtYoyangKiho)
        Me.PanelEx1.Controls.Add(Me.LabelX1)
        Me.PanelEx1.DisabledBackColor = System.Drawing.Color.Empty
        Me.PanelEx1.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelEx1.Location = New System.Drawing.Point(0, 0)
        Me.PanelEx1.Name = "PanelEx1"
        Me.PanelEx1.Size = New System.Drawing.Size(1043, 32)
        Me.PanelEx1.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.PanelEx1.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.PanelEx1.Style.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.PanelEx1.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.PanelEx1.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.PanelEx1.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.PanelEx1.Style.GradientAngle = 90
        Me.PanelEx1.TabIndex = 0
        '
        'btnSearch
        '
        Me.btnSearch.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btnSearch.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.btnSearch.Location = New System.Drawing.Point(334, 3)
        Me.btnSearch.Name = "btnSearch"
        Me.btnSearch.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor()
        Me.btnSearch.Size = New System.Drawing.Size(72, 26)
        Me.btnSearch.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.btnSearch.TabIndex = 3
        Me.btnSearch.Text = "조회"
        '
        'btnSave
        '
        Me.btnSave.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btnSave.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.btnSave.Location = New System.Drawing.Point(894, 3)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor()
        Me.btnSave.Size = New System.Drawing.Size(72, 26)
        Me.btnSave.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.btnSave.TabIndex = 4
        Me.btnSave.Text = "저장"
        '
        'btnExit
        '
        Me.btnExit.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btnExit.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.btnExit.Location = New System.Drawing.Point(968, 3)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor()
        Me.btnExit.Size = New System.Drawing.Size(72, 26)
        Me.btnExit.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.btnExit.TabIndex = 5
        Me.btnExit.Text = "종료"
        '
        'txtComName
        '
        '
        '
        '
        Me.txtComName.Border.Class = "TextBoxBorder"
        Me.txtComName.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.txtComName.Location = New System.Drawing.Point(248, 5)
        Me.txtComName.Name = "txtComName"
        Me.txtComName.PreventEnterBeep = True
        Me.txtComName.Size = New System.Drawing.Size(80, 21)
        Me.txtComName.TabIndex = 2
        '
        'LabelX2
        '
        Me.LabelX2.AutoSize = True
        '
        '
        '
        Me.LabelX2.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX2.Location = New System.Drawing.Point(182, 7)
        Me.LabelX2.Name = "LabelX2"
        Me.LabelX2.Size = New System.Drawing.Size(60, 18)
        Me.LabelX2.TabIndex = 2
        Me.LabelX2.Text = "컴퓨터명:"
        '
        'txtYoyangKiho
        '
        '
        '
        '
        Me.txtYoyangKiho.Border.Class = "TextBoxBorder"
        Me.txtYoyangKiho.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.txtYoyangKiho.Location = New System.Drawing.Point(96, 5)
        Me.txtYoyangKiho.Name = "txtYoyangKiho"
        Me.txtYoyangKiho.PreventEnterBeep = True
        Me.txtYoyangKiho.Size = New System.Drawing.Size(80, 21)
        Me.txtYoyangKiho.TabIndex = 1
        '
        'LabelX1
        '
        Me.LabelX1.AutoSize = True
        '
        '
        '
        Me.LabelX1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX1.Location = New System.Drawing.Point(12, 7)
        Me.LabelX1.Name = "LabelX1"
        Me.LabelX1.Size = New System.Drawing.Size(85, 18)
        Me.LabelX1.TabIndex = 0
        Me.LabelX1.Text = "요양기관기호:"
        '
        'sprSetup
        '
        Me.sprSetup.AccessibleDescription = "sprSetup, Sheet3, Row 0, Column 0, "
        Me.sprSetup.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.sprSetup.Dock = System.Windows.Forms.DockStyle.Fill
        Me.sprSetup.EditModeReplace = True
        Me.sprSetup.Location = New System.Drawing.Point(0, 32)
        Me.sprSetup.Name = "sprSetup"
        Me.sprSetup.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.SheetView1, Me.SheetView2, Me.SheetView3})
        Me.sprSetup.Size = New System.Drawing.Size(1043, 943)
        Me.sprSetup.TabIndex = 13
        Me.sprSetup.TabStripRatio = 0.26261467889908258R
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
        'FrmCsSetup
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1043, 975)
        Me.Controls.Add(Me.sprSetup)
        Me.Controls.Add(Me.PanelEx1)
        Me.DoubleBuffered = True
        Me.EnableGlass = False
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FrmCsSetup"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "SuClient설정"
        Me.PanelEx1.ResumeLayout(False)
        Me.PanelEx1.PerformLayout()
        CType(Me.sprSetup, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SheetView1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SheetView2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SheetView3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents PanelEx1 As DevComponents.DotNetBar.PanelEx
    Friend WithEvents sprSetup As FarPoint.Win.Spread.FpSpread
    Friend WithEvents SheetView1 As FarPoint.Win.Spread.SheetView

    Friend WithEvents SheetView2 As FarPoint.Win.Spread.SheetView
    Friend WithEvents SheetView3 As FarPoint.Win.Spread.SheetView
    Friend WithEvents btnSave As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btnExit As DevComponents.DotNetBar.ButtonX
    Friend WithEvents txtComName As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents LabelX2 As DevComponents.DotNetBar.LabelX
    Friend WithEvents txtYoyangKiho As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents LabelX1 As DevComponents.DotNetBar.LabelX
    Friend WithEvents btnSearch As DevComponents.DotNetBar.ButtonX
End Class
