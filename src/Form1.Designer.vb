<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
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
        Me.components = New System.ComponentModel.Container
        Me.TimerCheck = New System.Windows.Forms.Timer(Me.components)
        Me.LabelContribute = New System.Windows.Forms.Label
        Me.LinkLabelContribute = New System.Windows.Forms.LinkLabel
        Me.LabelUpgrade = New System.Windows.Forms.Label
        Me.LinkLabelUpgrade = New System.Windows.Forms.LinkLabel
        Me.LabelAutoRunNo = New System.Windows.Forms.Label
        Me.LinkLabelAutoRunNo = New System.Windows.Forms.LinkLabel
        Me.LabelAutoRunYes = New System.Windows.Forms.Label
        Me.LinkLabelAutoRunYes = New System.Windows.Forms.LinkLabel
        Me.LinkLabelHomePage = New System.Windows.Forms.LinkLabel
        Me.LabelProductKey = New System.Windows.Forms.Label
        Me.TextBoxProductKey = New System.Windows.Forms.TextBox
        Me.ButtonProductKey = New System.Windows.Forms.Button
        Me.TimerWeekTime = New System.Windows.Forms.Timer(Me.components)
        Me.TimerError = New System.Windows.Forms.Timer(Me.components)
        Me.ButtonSetNotConnected = New System.Windows.Forms.Button
        Me.LabelConnect = New System.Windows.Forms.Label
        Me.RadioButtonYes = New System.Windows.Forms.RadioButton
        Me.RadioButtonNo = New System.Windows.Forms.RadioButton
        Me.LabelWebsite = New System.Windows.Forms.Label
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.ButtonChange = New System.Windows.Forms.Button
        Me.TextBoxWebsite = New System.Windows.Forms.TextBox
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TimerCheck
        '
        '
        'LabelContribute
        '
        Me.LabelContribute.AutoSize = True
        Me.LabelContribute.Location = New System.Drawing.Point(21, 186)
        Me.LabelContribute.Name = "LabelContribute"
        Me.LabelContribute.Size = New System.Drawing.Size(297, 13)
        Me.LabelContribute.TabIndex = 12
        Me.LabelContribute.Text = "To contribute to the maintenance costs of this software:- click"
        '
        'LinkLabelContribute
        '
        Me.LinkLabelContribute.AutoSize = True
        Me.LinkLabelContribute.Location = New System.Drawing.Point(324, 186)
        Me.LinkLabelContribute.Name = "LinkLabelContribute"
        Me.LinkLabelContribute.Size = New System.Drawing.Size(28, 13)
        Me.LinkLabelContribute.TabIndex = 4
        Me.LinkLabelContribute.TabStop = True
        Me.LinkLabelContribute.Text = "here"
        '
        'LabelUpgrade
        '
        Me.LabelUpgrade.AutoSize = True
        Me.LabelUpgrade.Location = New System.Drawing.Point(39, 98)
        Me.LabelUpgrade.Name = "LabelUpgrade"
        Me.LabelUpgrade.Size = New System.Drawing.Size(157, 13)
        Me.LabelUpgrade.TabIndex = 10
        Me.LabelUpgrade.Text = "To get the latest upgrade:- click"
        Me.LabelUpgrade.Visible = False
        '
        'LinkLabelUpgrade
        '
        Me.LinkLabelUpgrade.AutoSize = True
        Me.LinkLabelUpgrade.Location = New System.Drawing.Point(202, 98)
        Me.LinkLabelUpgrade.Name = "LinkLabelUpgrade"
        Me.LinkLabelUpgrade.Size = New System.Drawing.Size(28, 13)
        Me.LinkLabelUpgrade.TabIndex = 1
        Me.LinkLabelUpgrade.TabStop = True
        Me.LinkLabelUpgrade.Text = "here"
        Me.LinkLabelUpgrade.Visible = False
        '
        'LabelAutoRunNo
        '
        Me.LabelAutoRunNo.AutoSize = True
        Me.LabelAutoRunNo.Location = New System.Drawing.Point(21, 212)
        Me.LabelAutoRunNo.Name = "LabelAutoRunNo"
        Me.LabelAutoRunNo.Size = New System.Drawing.Size(300, 13)
        Me.LabelAutoRunNo.TabIndex = 8
        Me.LabelAutoRunNo.Text = "To stop this program from automatically running at Login:- click"
        '
        'LinkLabelAutoRunNo
        '
        Me.LinkLabelAutoRunNo.AutoSize = True
        Me.LinkLabelAutoRunNo.Location = New System.Drawing.Point(325, 212)
        Me.LinkLabelAutoRunNo.Name = "LinkLabelAutoRunNo"
        Me.LinkLabelAutoRunNo.Size = New System.Drawing.Size(28, 13)
        Me.LinkLabelAutoRunNo.TabIndex = 6
        Me.LinkLabelAutoRunNo.TabStop = True
        Me.LinkLabelAutoRunNo.Text = "here"
        '
        'LabelAutoRunYes
        '
        Me.LabelAutoRunYes.AutoSize = True
        Me.LabelAutoRunYes.Location = New System.Drawing.Point(21, 212)
        Me.LabelAutoRunYes.Name = "LabelAutoRunYes"
        Me.LabelAutoRunYes.Size = New System.Drawing.Size(261, 13)
        Me.LabelAutoRunYes.TabIndex = 13
        Me.LabelAutoRunYes.Text = "To have this program run automatically at Login:- click"
        Me.LabelAutoRunYes.Visible = False
        '
        'LinkLabelAutoRunYes
        '
        Me.LinkLabelAutoRunYes.AutoSize = True
        Me.LinkLabelAutoRunYes.Location = New System.Drawing.Point(291, 212)
        Me.LinkLabelAutoRunYes.Name = "LinkLabelAutoRunYes"
        Me.LinkLabelAutoRunYes.Size = New System.Drawing.Size(28, 13)
        Me.LinkLabelAutoRunYes.TabIndex = 5
        Me.LinkLabelAutoRunYes.TabStop = True
        Me.LinkLabelAutoRunYes.Text = "here"
        Me.LinkLabelAutoRunYes.Visible = False
        '
        'LinkLabelHomePage
        '
        Me.LinkLabelHomePage.AutoSize = True
        Me.LinkLabelHomePage.Location = New System.Drawing.Point(169, 235)
        Me.LinkLabelHomePage.Name = "LinkLabelHomePage"
        Me.LinkLabelHomePage.Size = New System.Drawing.Size(46, 13)
        Me.LinkLabelHomePage.TabIndex = 7
        Me.LinkLabelHomePage.TabStop = True
        Me.LinkLabelHomePage.Text = "Website"
        '
        'LabelProductKey
        '
        Me.LabelProductKey.AutoSize = True
        Me.LabelProductKey.Location = New System.Drawing.Point(32, 115)
        Me.LabelProductKey.Name = "LabelProductKey"
        Me.LabelProductKey.Size = New System.Drawing.Size(68, 13)
        Me.LabelProductKey.TabIndex = 11
        Me.LabelProductKey.Text = "Product Key:"
        Me.LabelProductKey.Visible = False
        '
        'TextBoxProductKey
        '
        Me.TextBoxProductKey.Location = New System.Drawing.Point(106, 112)
        Me.TextBoxProductKey.Name = "TextBoxProductKey"
        Me.TextBoxProductKey.Size = New System.Drawing.Size(195, 20)
        Me.TextBoxProductKey.TabIndex = 2
        Me.TextBoxProductKey.Visible = False
        '
        'ButtonProductKey
        '
        Me.ButtonProductKey.AutoSize = True
        Me.ButtonProductKey.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.ButtonProductKey.Location = New System.Drawing.Point(307, 110)
        Me.ButtonProductKey.Name = "ButtonProductKey"
        Me.ButtonProductKey.Size = New System.Drawing.Size(42, 23)
        Me.ButtonProductKey.TabIndex = 3
        Me.ButtonProductKey.Text = "Enter"
        Me.ButtonProductKey.UseVisualStyleBackColor = True
        Me.ButtonProductKey.Visible = False
        '
        'TimerWeekTime
        '
        '
        'TimerError
        '
        '
        'ButtonSetNotConnected
        '
        Me.ButtonSetNotConnected.AutoSize = True
        Me.ButtonSetNotConnected.Location = New System.Drawing.Point(122, 39)
        Me.ButtonSetNotConnected.Name = "ButtonSetNotConnected"
        Me.ButtonSetNotConnected.Size = New System.Drawing.Size(108, 23)
        Me.ButtonSetNotConnected.TabIndex = 0
        Me.ButtonSetNotConnected.Text = "Set Not Connected"
        Me.ButtonSetNotConnected.UseVisualStyleBackColor = True
        '
        'LabelConnect
        '
        Me.LabelConnect.AutoSize = True
        Me.LabelConnect.Location = New System.Drawing.Point(128, 70)
        Me.LabelConnect.Name = "LabelConnect"
        Me.LabelConnect.Size = New System.Drawing.Size(50, 13)
        Me.LabelConnect.TabIndex = 18
        Me.LabelConnect.Text = "Connect:"
        '
        'RadioButtonYes
        '
        Me.RadioButtonYes.AutoSize = True
        Me.RadioButtonYes.Location = New System.Drawing.Point(184, 68)
        Me.RadioButtonYes.Name = "RadioButtonYes"
        Me.RadioButtonYes.Size = New System.Drawing.Size(41, 17)
        Me.RadioButtonYes.TabIndex = 1
        Me.RadioButtonYes.Text = "yes"
        Me.RadioButtonYes.UseVisualStyleBackColor = True
        '
        'RadioButtonNo
        '
        Me.RadioButtonNo.AutoSize = True
        Me.RadioButtonNo.Location = New System.Drawing.Point(184, 85)
        Me.RadioButtonNo.Name = "RadioButtonNo"
        Me.RadioButtonNo.Size = New System.Drawing.Size(37, 17)
        Me.RadioButtonNo.TabIndex = 2
        Me.RadioButtonNo.Text = "no"
        Me.RadioButtonNo.UseVisualStyleBackColor = True
        '
        'LabelWebsite
        '
        Me.LabelWebsite.AutoSize = True
        Me.LabelWebsite.Location = New System.Drawing.Point(6, 16)
        Me.LabelWebsite.Name = "LabelWebsite"
        Me.LabelWebsite.Size = New System.Drawing.Size(115, 13)
        Me.LabelWebsite.TabIndex = 19
        Me.LabelWebsite.Text = "Website to connect to:"
        '
        'GroupBox1
        '
        Me.GroupBox1.AutoSize = True
        Me.GroupBox1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.GroupBox1.Controls.Add(Me.ButtonChange)
        Me.GroupBox1.Controls.Add(Me.TextBoxWebsite)
        Me.GroupBox1.Controls.Add(Me.LabelWebsite)
        Me.GroupBox1.Controls.Add(Me.RadioButtonNo)
        Me.GroupBox1.Controls.Add(Me.RadioButtonYes)
        Me.GroupBox1.Controls.Add(Me.LabelConnect)
        Me.GroupBox1.Controls.Add(Me.ButtonSetNotConnected)
        Me.GroupBox1.Location = New System.Drawing.Point(16, 16)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(352, 121)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        '
        'ButtonChange
        '
        Me.ButtonChange.AutoSize = True
        Me.ButtonChange.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.ButtonChange.Location = New System.Drawing.Point(292, 11)
        Me.ButtonChange.Name = "ButtonChange"
        Me.ButtonChange.Size = New System.Drawing.Size(54, 23)
        Me.ButtonChange.TabIndex = 21
        Me.ButtonChange.Text = "Change"
        Me.ButtonChange.UseVisualStyleBackColor = True
        '
        'TextBoxWebsite
        '
        Me.TextBoxWebsite.Location = New System.Drawing.Point(127, 13)
        Me.TextBoxWebsite.Name = "TextBoxWebsite"
        Me.TextBoxWebsite.Size = New System.Drawing.Size(159, 20)
        Me.TextBoxWebsite.TabIndex = 20
        Me.TextBoxWebsite.Text = "http://"
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(385, 266)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.ButtonProductKey)
        Me.Controls.Add(Me.TextBoxProductKey)
        Me.Controls.Add(Me.LabelProductKey)
        Me.Controls.Add(Me.LinkLabelHomePage)
        Me.Controls.Add(Me.LinkLabelAutoRunYes)
        Me.Controls.Add(Me.LabelAutoRunYes)
        Me.Controls.Add(Me.LinkLabelAutoRunNo)
        Me.Controls.Add(Me.LabelAutoRunNo)
        Me.Controls.Add(Me.LinkLabelUpgrade)
        Me.Controls.Add(Me.LabelUpgrade)
        Me.Controls.Add(Me.LinkLabelContribute)
        Me.Controls.Add(Me.LabelContribute)
        Me.Name = "Form1"
        Me.Text = "Internet Connector"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TimerCheck As System.Windows.Forms.Timer
    Friend WithEvents LabelContribute As System.Windows.Forms.Label
    Friend WithEvents LinkLabelContribute As System.Windows.Forms.LinkLabel
    Friend WithEvents LabelUpgrade As System.Windows.Forms.Label
    Friend WithEvents LinkLabelUpgrade As System.Windows.Forms.LinkLabel
    Friend WithEvents LabelAutoRunNo As System.Windows.Forms.Label
    Friend WithEvents LinkLabelAutoRunNo As System.Windows.Forms.LinkLabel
    Friend WithEvents LabelAutoRunYes As System.Windows.Forms.Label
    Friend WithEvents LinkLabelAutoRunYes As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkLabelHomePage As System.Windows.Forms.LinkLabel
    Friend WithEvents LabelProductKey As System.Windows.Forms.Label
    Friend WithEvents TextBoxProductKey As System.Windows.Forms.TextBox
    Friend WithEvents ButtonProductKey As System.Windows.Forms.Button
    Friend WithEvents TimerWeekTime As System.Windows.Forms.Timer
    Friend WithEvents TimerError As System.Windows.Forms.Timer
    Friend WithEvents ButtonSetNotConnected As System.Windows.Forms.Button
    Friend WithEvents LabelConnect As System.Windows.Forms.Label
    Friend WithEvents RadioButtonYes As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButtonNo As System.Windows.Forms.RadioButton
    Friend WithEvents LabelWebsite As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents ButtonChange As System.Windows.Forms.Button
    Friend WithEvents TextBoxWebsite As System.Windows.Forms.TextBox

End Class
