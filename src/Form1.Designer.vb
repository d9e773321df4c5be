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
        Me.lblYdown = New System.Windows.Forms.Label
        Me.lblYup = New System.Windows.Forms.Label
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.lblJP1s = New System.Windows.Forms.Label
        Me.lblCardType = New System.Windows.Forms.Label
        Me.lblActive = New System.Windows.Forms.Label
        Me.lblTotal = New System.Windows.Forms.Label
        Me.cbxJP1 = New System.Windows.Forms.ComboBox
        Me.cbxCardType = New System.Windows.Forms.ComboBox
        Me.nudActive = New System.Windows.Forms.NumericUpDown
        Me.tbxTotal = New System.Windows.Forms.TextBox
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.cbxChannel = New System.Windows.Forms.ComboBox
        Me.lblInputRange = New System.Windows.Forms.Label
        Me.cbxInput = New System.Windows.Forms.ComboBox
        Me.btnActive = New System.Windows.Forms.Button
        Me.btnExit = New System.Windows.Forms.Button
        Me.lblNum = New System.Windows.Forms.Label
        Me.GroupBox2.SuspendLayout()
        CType(Me.nudActive, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox3.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblYdown
        '
        Me.lblYdown.AutoSize = True
        Me.lblYdown.Location = New System.Drawing.Point(15, 120)
        Me.lblYdown.Name = "lblYdown"
        Me.lblYdown.Size = New System.Drawing.Size(15, 12)
        Me.lblYdown.TabIndex = 2
        Me.lblYdown.Text = "-0"
        '
        'lblYup
        '
        Me.lblYup.AutoSize = True
        Me.lblYup.Location = New System.Drawing.Point(15, 20)
        Me.lblYup.Name = "lblYup"
        Me.lblYup.Size = New System.Drawing.Size(11, 12)
        Me.lblYup.TabIndex = 1
        Me.lblYup.Text = "0"
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.GroupBox2.Controls.Add(Me.lblJP1s)
        Me.GroupBox2.Controls.Add(Me.lblCardType)
        Me.GroupBox2.Controls.Add(Me.lblActive)
        Me.GroupBox2.Controls.Add(Me.lblTotal)
        Me.GroupBox2.Controls.Add(Me.cbxJP1)
        Me.GroupBox2.Controls.Add(Me.cbxCardType)
        Me.GroupBox2.Controls.Add(Me.nudActive)
        Me.GroupBox2.Controls.Add(Me.tbxTotal)
        Me.GroupBox2.Location = New System.Drawing.Point(12, 144)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(220, 139)
        Me.GroupBox2.TabIndex = 2
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Hardware Setting"
        '
        'lblJP1s
        '
        Me.lblJP1s.AutoSize = True
        Me.lblJP1s.Location = New System.Drawing.Point(10, 106)
        Me.lblJP1s.Name = "lblJP1s"
        Me.lblJP1s.Size = New System.Drawing.Size(59, 12)
        Me.lblJP1s.TabIndex = 7
        Me.lblJP1s.Text = "JP 1 Setting"
        '
        'lblCardType
        '
        Me.lblCardType.AutoSize = True
        Me.lblCardType.Location = New System.Drawing.Point(10, 80)
        Me.lblCardType.Name = "lblCardType"
        Me.lblCardType.Size = New System.Drawing.Size(52, 12)
        Me.lblCardType.TabIndex = 6
        Me.lblCardType.Text = "CardType"
        '
        'lblActive
        '
        Me.lblActive.AutoSize = True
        Me.lblActive.Location = New System.Drawing.Point(10, 51)
        Me.lblActive.Name = "lblActive"
        Me.lblActive.Size = New System.Drawing.Size(71, 12)
        Me.lblActive.TabIndex = 5
        Me.lblActive.Text = "Active Boards"
        '
        'lblTotal
        '
        Me.lblTotal.AutoSize = True
        Me.lblTotal.Location = New System.Drawing.Point(10, 24)
        Me.lblTotal.Name = "lblTotal"
        Me.lblTotal.Size = New System.Drawing.Size(65, 12)
        Me.lblTotal.TabIndex = 4
        Me.lblTotal.Text = "Total Boards"
        '
        'cbxJP1
        '
        Me.cbxJP1.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.cbxJP1.FormattingEnabled = True
        Me.cbxJP1.Items.AddRange(New Object() {"0:Single-End", "1:Differential"})
        Me.cbxJP1.Location = New System.Drawing.Point(93, 103)
        Me.cbxJP1.Name = "cbxJP1"
        Me.cbxJP1.Size = New System.Drawing.Size(103, 20)
        Me.cbxJP1.TabIndex = 3
        '
        'cbxCardType
        '
        Me.cbxCardType.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.cbxCardType.FormattingEnabled = True
        Me.cbxCardType.Items.AddRange(New Object() {"0:PCI-1002L", "1:PCI-1002H"})
        Me.cbxCardType.Location = New System.Drawing.Point(93, 77)
        Me.cbxCardType.Name = "cbxCardType"
        Me.cbxCardType.Size = New System.Drawing.Size(103, 20)
        Me.cbxCardType.TabIndex = 2
        '
        'nudActive
        '
        Me.nudActive.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.nudActive.Location = New System.Drawing.Point(93, 49)
        Me.nudActive.Name = "nudActive"
        Me.nudActive.Size = New System.Drawing.Size(103, 22)
        Me.nudActive.TabIndex = 1
        '
        'tbxTotal
        '
        Me.tbxTotal.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.tbxTotal.Location = New System.Drawing.Point(93, 21)
        Me.tbxTotal.Name = "tbxTotal"
        Me.tbxTotal.Size = New System.Drawing.Size(83, 22)
        Me.tbxTotal.TabIndex = 0
        '
        'GroupBox3
        '
        Me.GroupBox3.BackColor = System.Drawing.Color.Magenta
        Me.GroupBox3.Controls.Add(Me.Label8)
        Me.GroupBox3.Controls.Add(Me.cbxChannel)
        Me.GroupBox3.Controls.Add(Me.lblInputRange)
        Me.GroupBox3.Controls.Add(Me.cbxInput)
        Me.GroupBox3.Location = New System.Drawing.Point(244, 144)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(206, 80)
        Me.GroupBox3.TabIndex = 3
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Software Setting"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(10, 50)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(44, 12)
        Me.Label8.TabIndex = 9
        Me.Label8.Text = "Channel"
        '
        'cbxChannel
        '
        Me.cbxChannel.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.cbxChannel.FormattingEnabled = True
        Me.cbxChannel.Items.AddRange(New Object() {"0", "1", "2", "3", "4", "5", "6", "7", "8", "9", "10", "11", "12", "13", "14", "15", "16", "17", "18", "19", "20", "21", "22", "23", "24", "25", "26", "27", "28", "29", "30", "31"})
        Me.cbxChannel.Location = New System.Drawing.Point(85, 47)
        Me.cbxChannel.Name = "cbxChannel"
        Me.cbxChannel.Size = New System.Drawing.Size(99, 20)
        Me.cbxChannel.TabIndex = 4
        '
        'lblInputRange
        '
        Me.lblInputRange.AutoSize = True
        Me.lblInputRange.Location = New System.Drawing.Point(10, 23)
        Me.lblInputRange.Name = "lblInputRange"
        Me.lblInputRange.Size = New System.Drawing.Size(63, 12)
        Me.lblInputRange.TabIndex = 8
        Me.lblInputRange.Text = "Input Range"
        '
        'cbxInput
        '
        Me.cbxInput.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.cbxInput.FormattingEnabled = True
        Me.cbxInput.Location = New System.Drawing.Point(85, 20)
        Me.cbxInput.Name = "cbxInput"
        Me.cbxInput.Size = New System.Drawing.Size(99, 20)
        Me.cbxInput.TabIndex = 3
        '
        'btnActive
        '
        Me.btnActive.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnActive.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnActive.Location = New System.Drawing.Point(244, 230)
        Me.btnActive.Name = "btnActive"
        Me.btnActive.Size = New System.Drawing.Size(206, 23)
        Me.btnActive.TabIndex = 4
        Me.btnActive.Text = "Active"
        Me.btnActive.UseVisualStyleBackColor = False
        '
        'btnExit
        '
        Me.btnExit.BackColor = System.Drawing.Color.Chocolate
        Me.btnExit.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnExit.Location = New System.Drawing.Point(244, 259)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(206, 24)
        Me.btnExit.TabIndex = 5
        Me.btnExit.Text = "Exit"
        Me.btnExit.UseVisualStyleBackColor = False
        '
        'lblNum
        '
        Me.lblNum.AutoSize = True
        Me.lblNum.Location = New System.Drawing.Point(422, 120)
        Me.lblNum.Name = "lblNum"
        Me.lblNum.Size = New System.Drawing.Size(28, 12)
        Me.lblNum.TabIndex = 6
        Me.lblNum.Text = "Num"
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightSeaGreen
        Me.ClientSize = New System.Drawing.Size(459, 291)
        Me.Controls.Add(Me.lblNum)
        Me.Controls.Add(Me.btnExit)
        Me.Controls.Add(Me.lblYdown)
        Me.Controls.Add(Me.btnActive)
        Me.Controls.Add(Me.lblYup)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox3)
        Me.Name = "Form1"
        Me.Text = "External Interrupt"
        Me.TopMost = True
        Me.TransparencyKey = System.Drawing.SystemColors.Info
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.nudActive, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblYdown As System.Windows.Forms.Label
    Friend WithEvents lblYup As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents cbxJP1 As System.Windows.Forms.ComboBox
    Friend WithEvents cbxCardType As System.Windows.Forms.ComboBox
    Friend WithEvents nudActive As System.Windows.Forms.NumericUpDown
    Friend WithEvents tbxTotal As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents cbxChannel As System.Windows.Forms.ComboBox
    Friend WithEvents cbxInput As System.Windows.Forms.ComboBox
    Friend WithEvents lblJP1s As System.Windows.Forms.Label
    Friend WithEvents lblCardType As System.Windows.Forms.Label
    Friend WithEvents lblActive As System.Windows.Forms.Label
    Friend WithEvents lblTotal As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents lblInputRange As System.Windows.Forms.Label
    Friend WithEvents btnActive As System.Windows.Forms.Button
    Friend WithEvents btnExit As System.Windows.Forms.Button
    Friend WithEvents lblNum As System.Windows.Forms.Label

End Class
