<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmBasePath
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtBasePath = New System.Windows.Forms.TextBox()
        Me.btnOk = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 12)
        Me.Label1.Name = "Label1"
        Me.Label1.Text = "서버의 SuClient.ini가 있는 폴더:"
        '
        'txtBasePath
        '
        Me.txtBasePath.Location = New System.Drawing.Point(12, 36)
        Me.txtBasePath.Name = "txtBasePath"
        Me.txtBasePath.Size = New System.Drawing.Size(380, 21)
        Me.txtBasePath.TabIndex = 0
        '
        'btnOk
        '
        Me.btnOk.Location = New System.Drawing.Point(398, 35)
        Me.btnOk.Name = "btnOk"
        Me.btnOk.Size = New System.Drawing.Size(64, 23)
        Me.btnOk.TabIndex = 1
        Me.btnOk.Text = "확인"
        '
        'frmBasePath
        '
        Me.AcceptButton = Me.btnOk
        Me.ClientSize = New System.Drawing.Size(474, 70)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtBasePath)
        Me.Controls.Add(Me.btnOk)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "frmBasePath"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "BasePath 설정"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtBasePath As System.Windows.Forms.TextBox
    Friend WithEvents btnOk As System.Windows.Forms.Button
End Class
