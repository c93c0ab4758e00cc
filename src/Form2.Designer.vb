<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form2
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

    Friend WithEvents Label201 As System.Windows.Forms.Label
    Friend WithEvents TextBox201 As System.Windows.Forms.TextBox
    Friend WithEvents Button201 As System.Windows.Forms.Button
    Friend WithEvents Button202 As System.Windows.Forms.Button
    Friend WithEvents GroupBox202 As System.Windows.Forms.GroupBox
    Friend WithEvents Radio207 As System.Windows.Forms.RadioButton
    Friend WithEvents Radio206 As System.Windows.Forms.RadioButton
    Friend WithEvents Radio205 As System.Windows.Forms.RadioButton
    Friend WithEvents Radio204 As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox203 As System.Windows.Forms.GroupBox

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form2))
        Me.Label201 = New System.Windows.Forms.Label
        Me.TextBox201 = New System.Windows.Forms.TextBox
        Me.GroupBox202 = New System.Windows.Forms.GroupBox
        Me.Radio205 = New System.Windows.Forms.RadioButton
        Me.Radio204 = New System.Windows.Forms.RadioButton
        Me.Radio207 = New System.Windows.Forms.RadioButton
        Me.Radio206 = New System.Windows.Forms.RadioButton
        Me.GroupBox203 = New System.Windows.Forms.GroupBox
        Me.Button201 = New System.Windows.Forms.Button
        Me.Button202 = New System.Windows.Forms.Button
        Me.GroupBox202.SuspendLayout()
        Me.GroupBox203.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label201
        '
        Me.Label201.Location = New System.Drawing.Point(16, 24)
        Me.Label201.Name = "Label201"
        Me.Label201.Size = New System.Drawing.Size(179, 23)
        Me.Label201.TabIndex = 0
        Me.Label201.Text = "工事名（タイトル）"
        Me.Label201.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBox201
        '
        Me.TextBox201.Location = New System.Drawing.Point(8, 56)
        Me.TextBox201.MaxLength = 40
        Me.TextBox201.Name = "TextBox201"
        Me.TextBox201.Size = New System.Drawing.Size(376, 20)
        Me.TextBox201.TabIndex = 1
        '
        'GroupBox202
        '
        Me.GroupBox202.Controls.Add(Me.Radio205)
        Me.GroupBox202.Controls.Add(Me.Radio204)
        Me.GroupBox202.Location = New System.Drawing.Point(8, 104)
        Me.GroupBox202.Name = "GroupBox202"
        Me.GroupBox202.Size = New System.Drawing.Size(240, 88)
        Me.GroupBox202.TabIndex = 3
        Me.GroupBox202.TabStop = False
        Me.GroupBox202.Text = "計算単位の選択"
        '
        'Radio205
        '
        Me.Radio205.Location = New System.Drawing.Point(16, 54)
        Me.Radio205.Name = "Radio205"
        Me.Radio205.Size = New System.Drawing.Size(96, 24)
        Me.Radio205.TabIndex = 1
        Me.Radio205.Text = "ＳＩ単位"
        '
        'Radio204
        '
        Me.Radio204.Location = New System.Drawing.Point(16, 24)
        Me.Radio204.Name = "Radio204"
        Me.Radio204.Size = New System.Drawing.Size(96, 24)
        Me.Radio204.TabIndex = 0
        Me.Radio204.Text = "従来単位"
        '
        'Radio207
        '
        Me.Radio207.Location = New System.Drawing.Point(10, 54)
        Me.Radio207.Name = "Radio207"
        Me.Radio207.Size = New System.Drawing.Size(200, 24)
        Me.Radio207.TabIndex = 3
        Me.Radio207.Text = "入力値"
        Me.Radio207.Visible = False
        '
        'Radio206
        '
        Me.Radio206.Location = New System.Drawing.Point(10, 24)
        Me.Radio206.Name = "Radio206"
        Me.Radio206.Size = New System.Drawing.Size(224, 24)
        Me.Radio206.TabIndex = 2
        Me.Radio206.Text = "建築基準法施行令第89条による"
        '
        'GroupBox203
        '
        Me.GroupBox203.Controls.Add(Me.Radio206)
        Me.GroupBox203.Controls.Add(Me.Radio207)
        Me.GroupBox203.Location = New System.Drawing.Point(256, 104)
        Me.GroupBox203.Name = "GroupBox203"
        Me.GroupBox203.Size = New System.Drawing.Size(240, 88)
        Me.GroupBox203.TabIndex = 4
        Me.GroupBox203.TabStop = False
        Me.GroupBox203.Text = "木材の許容応力度"
        '
        'Button201
        '
        Me.Button201.BackColor = System.Drawing.SystemColors.Control
        Me.Button201.Location = New System.Drawing.Point(400, 24)
        Me.Button201.Name = "Button201"
        Me.Button201.Size = New System.Drawing.Size(88, 23)
        Me.Button201.TabIndex = 6
        Me.Button201.Text = "OK"
        Me.Button201.UseVisualStyleBackColor = False
        '
        'Button202
        '
        Me.Button202.BackColor = System.Drawing.SystemColors.Control
        Me.Button202.Location = New System.Drawing.Point(400, 64)
        Me.Button202.Name = "Button202"
        Me.Button202.Size = New System.Drawing.Size(88, 23)
        Me.Button202.TabIndex = 7
        Me.Button202.Text = "キャンセル"
        Me.Button202.UseVisualStyleBackColor = False
        '
        'Form2
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(7, 13)
        Me.ClientSize = New System.Drawing.Size(504, 213)
        Me.Controls.Add(Me.Button202)
        Me.Controls.Add(Me.Button201)
        Me.Controls.Add(Me.GroupBox203)
        Me.Controls.Add(Me.GroupBox202)
        Me.Controls.Add(Me.TextBox201)
        Me.Controls.Add(Me.Label201)
        Me.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Form2"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "基本データ"
        Me.GroupBox202.ResumeLayout(False)
        Me.GroupBox203.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
