<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
    Inherits System.Windows.Forms.Form

    'Form 覆寫 Dispose 以清除元件清單。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    '為 Windows Form 設計工具的必要項
    Private components As System.ComponentModel.IContainer

    '注意: 以下為 Windows Form 設計工具所需的程序
    '可以使用 Windows Form 設計工具進行修改。
    '請不要使用程式碼編輯器進行修改。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Button1 = New System.Windows.Forms.Button
        Me.TextBox1 = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.DataGridView1 = New System.Windows.Forms.DataGridView
        Me.Channel1 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Channel2 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Channel3 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Channel4 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Channel5 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Channel6 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Channel7 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Channel10 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Button2 = New System.Windows.Forms.Button
        Me.Label2 = New System.Windows.Forms.Label
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(496, 12)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(83, 33)
        Me.Button1.TabIndex = 0
        Me.Button1.Text = "Go Scan"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(333, 19)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(41, 22)
        Me.TextBox1.TabIndex = 1
        Me.TextBox1.Text = "10"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(207, 22)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(118, 12)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Scan Count : ( 2~2000 )"
        '
        'DataGridView1
        '
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Channel1, Me.Channel2, Me.Channel3, Me.Channel4, Me.Channel5, Me.Channel6, Me.Channel7, Me.Column1, Me.Column2, Me.Channel10})
        Me.DataGridView1.Location = New System.Drawing.Point(12, 60)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.RowTemplate.Height = 24
        Me.DataGridView1.Size = New System.Drawing.Size(718, 364)
        Me.DataGridView1.TabIndex = 3
        '
        'Channel1
        '
        Me.Channel1.HeaderText = "Channel1"
        Me.Channel1.Name = "Channel1"
        '
        'Channel2
        '
        Me.Channel2.HeaderText = "Channel2"
        Me.Channel2.Name = "Channel2"
        '
        'Channel3
        '
        Me.Channel3.HeaderText = "Channel3"
        Me.Channel3.Name = "Channel3"
        Me.Channel3.ReadOnly = True
        '
        'Channel4
        '
        Me.Channel4.HeaderText = "Channel4"
        Me.Channel4.Name = "Channel4"
        Me.Channel4.ReadOnly = True
        '
        'Channel5
        '
        Me.Channel5.HeaderText = "Channel5"
        Me.Channel5.Name = "Channel5"
        Me.Channel5.ReadOnly = True
        '
        'Channel6
        '
        Me.Channel6.HeaderText = "Channel6"
        Me.Channel6.Name = "Channel6"
        Me.Channel6.ReadOnly = True
        '
        'Channel7
        '
        Me.Channel7.HeaderText = "Channel7"
        Me.Channel7.Name = "Channel7"
        Me.Channel7.ReadOnly = True
        '
        'Column1
        '
        Me.Column1.HeaderText = "Channel8"
        Me.Column1.Name = "Column1"
        Me.Column1.ReadOnly = True
        '
        'Column2
        '
        Me.Column2.HeaderText = "Channel9"
        Me.Column2.Name = "Column2"
        Me.Column2.ReadOnly = True
        '
        'Channel10
        '
        Me.Channel10.HeaderText = "Channel10"
        Me.Channel10.Name = "Channel10"
        Me.Channel10.ReadOnly = True
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(619, 12)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(75, 33)
        Me.Button2.TabIndex = 4
        Me.Button2.Text = "Exit "
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label2.Location = New System.Drawing.Point(54, 22)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(40, 14)
        Me.Label2.TabIndex = 5
        Me.Label2.Text = "           "
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(742, 436)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.DataGridView1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.Button1)
        Me.Name = "Form1"
        Me.Text = "Form1"
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents Channel1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Channel2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Channel3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Channel4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Channel5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Channel6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Channel7 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Channel10 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label

End Class
