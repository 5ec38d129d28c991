<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Input
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.butQd = New System.Windows.Forms.Button
        Me.butQx = New System.Windows.Forms.Button
        Me.TextBox1 = New System.Windows.Forms.TextBox
        Me.ListBox1 = New System.Windows.Forms.ListBox
        Me.cobZsxz = New System.Windows.Forms.ComboBox
        Me.cobABC = New System.Windows.Forms.ComboBox
        Me.butDr = New System.Windows.Forms.Button
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.butSc = New System.Windows.Forms.Button
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.cobCx = New System.Windows.Forms.ComboBox
        Me.cobSjfs = New System.Windows.Forms.ComboBox
        Me.cobQcfs = New System.Windows.Forms.ComboBox
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'butQd
        '
        Me.butQd.Enabled = False
        Me.butQd.Location = New System.Drawing.Point(15, 6)
        Me.butQd.Name = "butQd"
        Me.butQd.Size = New System.Drawing.Size(65, 27)
        Me.butQd.TabIndex = 0
        Me.butQd.Text = "确定"
        Me.butQd.UseVisualStyleBackColor = True
        '
        'butQx
        '
        Me.butQx.Location = New System.Drawing.Point(88, 6)
        Me.butQx.Name = "butQx"
        Me.butQx.Size = New System.Drawing.Size(65, 27)
        Me.butQx.TabIndex = 1
        Me.butQx.Text = "取消"
        Me.butQx.UseVisualStyleBackColor = True
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(2, 42)
        Me.TextBox1.Multiline = True
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.TextBox1.Size = New System.Drawing.Size(249, 327)
        Me.TextBox1.TabIndex = 2
        Me.TextBox1.Text = "从键盘输入待识记的一组单词，不输入中文解释，每行一个。"
        '
        'ListBox1
        '
        Me.ListBox1.Enabled = False
        Me.ListBox1.FormattingEnabled = True
        Me.ListBox1.ItemHeight = 15
        Me.ListBox1.Location = New System.Drawing.Point(257, 42)
        Me.ListBox1.Name = "ListBox1"
        Me.ListBox1.SelectionMode = System.Windows.Forms.SelectionMode.MultiSimple
        Me.ListBox1.Size = New System.Drawing.Size(245, 379)
        Me.ListBox1.TabIndex = 3
        '
        'cobZsxz
        '
        Me.cobZsxz.FormattingEnabled = True
        Me.cobZsxz.Items.AddRange(New Object() {"7个", "10个", "15个", "20个", "30个"})
        Me.cobZsxz.Location = New System.Drawing.Point(285, 3)
        Me.cobZsxz.Name = "cobZsxz"
        Me.cobZsxz.Size = New System.Drawing.Size(73, 23)
        Me.cobZsxz.TabIndex = 8
        Me.cobZsxz.Text = "7个"
        '
        'cobABC
        '
        Me.cobABC.Enabled = False
        Me.cobABC.FormattingEnabled = True
        Me.cobABC.Items.AddRange(New Object() {"A", "B", "C", "D", "E", "F", "G", "H", "I", "J", "K", "L", "M", "N", "O", "P", "Q", "R", "S", "T", "U", "V", "W", "X", "Y", "Z"})
        Me.cobABC.Location = New System.Drawing.Point(360, 3)
        Me.cobABC.Name = "cobABC"
        Me.cobABC.Size = New System.Drawing.Size(53, 23)
        Me.cobABC.TabIndex = 9
        Me.cobABC.Text = "A"
        '
        'butDr
        '
        Me.butDr.Enabled = False
        Me.butDr.Location = New System.Drawing.Point(162, 6)
        Me.butDr.Name = "butDr"
        Me.butDr.Size = New System.Drawing.Size(65, 27)
        Me.butDr.TabIndex = 11
        Me.butDr.Text = "导入"
        Me.butDr.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel1.Controls.Add(Me.butDr)
        Me.Panel1.Controls.Add(Me.butQx)
        Me.Panel1.Controls.Add(Me.butQd)
        Me.Panel1.Location = New System.Drawing.Point(2, 377)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(249, 42)
        Me.Panel1.TabIndex = 15
        '
        'butSc
        '
        Me.butSc.Location = New System.Drawing.Point(419, 2)
        Me.butSc.Name = "butSc"
        Me.butSc.Size = New System.Drawing.Size(70, 26)
        Me.butSc.TabIndex = 12
        Me.butSc.Text = "生成"
        Me.butSc.UseVisualStyleBackColor = True
        '
        'Panel2
        '
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel2.Controls.Add(Me.butSc)
        Me.Panel2.Controls.Add(Me.cobCx)
        Me.Panel2.Controls.Add(Me.cobSjfs)
        Me.Panel2.Controls.Add(Me.cobQcfs)
        Me.Panel2.Controls.Add(Me.cobZsxz)
        Me.Panel2.Controls.Add(Me.cobABC)
        Me.Panel2.Location = New System.Drawing.Point(2, 3)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(500, 35)
        Me.Panel2.TabIndex = 16
        '
        'cobCx
        '
        Me.cobCx.Enabled = False
        Me.cobCx.FormattingEnabled = True
        Me.cobCx.Items.AddRange(New Object() {"随机方式", "音序方式"})
        Me.cobCx.Location = New System.Drawing.Point(191, 3)
        Me.cobCx.Name = "cobCx"
        Me.cobCx.Size = New System.Drawing.Size(92, 23)
        Me.cobCx.TabIndex = 19
        Me.cobCx.Text = "随机方式"
        '
        'cobSjfs
        '
        Me.cobSjfs.FormattingEnabled = True
        Me.cobSjfs.Items.AddRange(New Object() {"主动识记", "滚动识记"})
        Me.cobSjfs.Location = New System.Drawing.Point(97, 3)
        Me.cobSjfs.Name = "cobSjfs"
        Me.cobSjfs.Size = New System.Drawing.Size(92, 23)
        Me.cobSjfs.TabIndex = 18
        Me.cobSjfs.Text = "主动识记"
        '
        'cobQcfs
        '
        Me.cobQcfs.FormattingEnabled = True
        Me.cobQcfs.Items.AddRange(New Object() {"输入新词", "导入新词"})
        Me.cobQcfs.Location = New System.Drawing.Point(3, 3)
        Me.cobQcfs.Name = "cobQcfs"
        Me.cobQcfs.Size = New System.Drawing.Size(92, 23)
        Me.cobQcfs.TabIndex = 17
        Me.cobQcfs.Text = "导入新词"
        '
        'Input
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(505, 427)
        Me.ControlBox = False
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.ListBox1)
        Me.Controls.Add(Me.TextBox1)
        Me.Name = "Input"
        Me.ShowIcon = False
        Me.Text = "确定待识记单词"
        Me.Panel1.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents butQd As System.Windows.Forms.Button
    Friend WithEvents butQx As System.Windows.Forms.Button
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents ListBox1 As System.Windows.Forms.ListBox
    Friend WithEvents cobZsxz As System.Windows.Forms.ComboBox
    Friend WithEvents cobABC As System.Windows.Forms.ComboBox
    Friend WithEvents butDr As System.Windows.Forms.Button
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents cobCx As System.Windows.Forms.ComboBox
    Friend WithEvents cobSjfs As System.Windows.Forms.ComboBox
    Friend WithEvents cobQcfs As System.Windows.Forms.ComboBox
    Friend WithEvents butSc As System.Windows.Forms.Button
End Class
