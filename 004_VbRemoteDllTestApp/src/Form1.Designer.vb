<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Required designer variable.
    ''' </summary>
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Clean up any resources being used.
    ''' </summary>
    ''' <param name="disposing">true if managed resources should be disposed; otherwise, false.</param>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso (components IsNot Nothing) Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    ''' <summary>
    ''' Required method for Designer support - do not modify
    ''' the contents of this method with the code editor.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.RunNewBtn = New System.Windows.Forms.Button()
        Me.label2 = New System.Windows.Forms.Label()
        Me.label1 = New System.Windows.Forms.Label()
        Me.Port = New System.Windows.Forms.NumericUpDown()
        Me.richTextBox1 = New System.Windows.Forms.RichTextBox()
        Me.IpBox = New System.Windows.Forms.TextBox()
        Me.RunBtn = New System.Windows.Forms.Button()
        CType(Me.Port, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'RunNewBtn
        '
        Me.RunNewBtn.Location = New System.Drawing.Point(189, 103)
        Me.RunNewBtn.Name = "RunNewBtn"
        Me.RunNewBtn.Size = New System.Drawing.Size(89, 23)
        Me.RunNewBtn.TabIndex = 13
        Me.RunNewBtn.Text = "Run New DLL"
        Me.RunNewBtn.UseVisualStyleBackColor = True
        '
        'label2
        '
        Me.label2.AutoSize = True
        Me.label2.Location = New System.Drawing.Point(225, 41)
        Me.label2.Name = "label2"
        Me.label2.Size = New System.Drawing.Size(26, 13)
        Me.label2.TabIndex = 12
        Me.label2.Text = "Port"
        '
        'label1
        '
        Me.label1.AutoSize = True
        Me.label1.Location = New System.Drawing.Point(64, 41)
        Me.label1.Name = "label1"
        Me.label1.Size = New System.Drawing.Size(17, 13)
        Me.label1.TabIndex = 11
        Me.label1.Text = "IP"
        '
        'Port
        '
        Me.Port.Location = New System.Drawing.Point(266, 38)
        Me.Port.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.Port.Name = "Port"
        Me.Port.Size = New System.Drawing.Size(120, 20)
        Me.Port.TabIndex = 10
        Me.Port.Value = New Decimal(New Integer() {2100, 0, 0, 0})
        '
        'richTextBox1
        '
        Me.richTextBox1.Location = New System.Drawing.Point(67, 149)
        Me.richTextBox1.Name = "richTextBox1"
        Me.richTextBox1.Size = New System.Drawing.Size(403, 161)
        Me.richTextBox1.TabIndex = 9
        Me.richTextBox1.Text = ""
        '
        'IpBox
        '
        Me.IpBox.Location = New System.Drawing.Point(87, 38)
        Me.IpBox.Name = "IpBox"
        Me.IpBox.Size = New System.Drawing.Size(100, 20)
        Me.IpBox.TabIndex = 8
        '
        'RunBtn
        '
        Me.RunBtn.Location = New System.Drawing.Point(69, 103)
        Me.RunBtn.Name = "RunBtn"
        Me.RunBtn.Size = New System.Drawing.Size(94, 23)
        Me.RunBtn.TabIndex = 7
        Me.RunBtn.Text = "Run Old DLL"
        Me.RunBtn.UseVisualStyleBackColor = True
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(535, 348)
        Me.Controls.Add(Me.RunNewBtn)
        Me.Controls.Add(Me.label2)
        Me.Controls.Add(Me.label1)
        Me.Controls.Add(Me.Port)
        Me.Controls.Add(Me.richTextBox1)
        Me.Controls.Add(Me.IpBox)
        Me.Controls.Add(Me.RunBtn)
        Me.Name = "Form1"
        Me.Text = "Phabrix Remote Dll Test App-Vb Demo"
        CType(Me.Port, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Private WithEvents RunNewBtn As System.Windows.Forms.Button
    Private WithEvents label2 As System.Windows.Forms.Label
    Private WithEvents label1 As System.Windows.Forms.Label
    Private WithEvents Port As System.Windows.Forms.NumericUpDown
    Private WithEvents richTextBox1 As System.Windows.Forms.RichTextBox
    Private WithEvents IpBox As System.Windows.Forms.TextBox
    Private WithEvents RunBtn As System.Windows.Forms.Button

End Class
