<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SelectMeter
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
        Me.M200Button = New System.Windows.Forms.RadioButton
        Me.ComboM300 = New System.Windows.Forms.ComboBox
        Me.ComboM200 = New System.Windows.Forms.ComboBox
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.M300Button = New System.Windows.Forms.RadioButton
        Me.ButtonOK = New System.Windows.Forms.Button
        Me.Label1 = New System.Windows.Forms.Label
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'M200Button
        '
        Me.M200Button.AutoSize = True
        Me.M200Button.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.M200Button.Location = New System.Drawing.Point(16, 92)
        Me.M200Button.Name = "M200Button"
        Me.M200Button.Size = New System.Drawing.Size(265, 29)
        Me.M200Button.TabIndex = 1
        Me.M200Button.TabStop = True
        Me.M200Button.Text = "M200 Series Transmitter"
        Me.M200Button.UseVisualStyleBackColor = True
        '
        'ComboM300
        '
        Me.ComboM300.Font = New System.Drawing.Font("Courier New", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboM300.FormattingEnabled = True
        Me.ComboM300.Items.AddRange(New Object() {"58002301    M300 Cond/Res  1 Channel    1/4DIN", "58001303    M300 pH/ORP    1 Channel    1/4DIN", "58001304    M300 Cond/Res  2 Channel    1/4DIN", "58001306    M300 Multi     2 Channel    1/4DIN", "58002311    M300 Cond/Res  1 Channel    1/2DIN", "58001313    M300 pH/ORP    1 Channel    1/2DIN", "58001314    M300 Cond/Res  2 Channel    1/2DIN", "58001316    M300 Multi     2 Channel    1/2DIN", "52121286    M300 pH/ORP    1 Channel    1/4DIN", "52121287    M300 DO        1 Channel    1/4DIN", "52121288    M300 Cond      1 Channel    1/4DIN", "52121292    M300 Multi     2 Channel    1/4DIN", "52121289    M300 pH/ORP    1 Channel    1/2DIN", "52121290    M300 DO        1 Channel    1/2DIN", "52121291    M300 Cond      1 Channel    1/2DIN", "52121293    M300 Multi     2 Channel    1/2DIN", "58004302    M300 Flow      1 Channel    1/4DIN     ", "58001305    M300 Flow      4 Channel    1/4DIN     ", "58004312    M300 Flow      1 Channel    1/2DIN     ", "58001315    M300 Flow      4 Channel    1/2DIN ", "58000301    M300 ISM       1 Channel    1/4DIN", "58000302    M300 ISM       2 Channel    1/4DIN", "58000311    M300 ISM       1 Channel    1/2DIN", "58000312    M300 ISM       2 Channel    1/2DIN", "52121354    M300 ISM       1 Channel    1/4DIN", "52121356    M300 ISM       2 Channel    1/4DIN", "52121355    M300 ISM       1 Channel    1/2DIN", "52121357    M300 ISM       2 Channel    1/2DIN"})
        Me.ComboM300.Location = New System.Drawing.Point(16, 59)
        Me.ComboM300.MaxDropDownItems = 30
        Me.ComboM300.Name = "ComboM300"
        Me.ComboM300.Size = New System.Drawing.Size(550, 29)
        Me.ComboM300.TabIndex = 2
        '
        'ComboM200
        '
        Me.ComboM200.AutoCompleteCustomSource.AddRange(New String() {"58121286    M300 pH/ORP     1 Channel    1/4DIN", "58001303    M300 DO              1 Channel    1/4DIN", "58001304    M300 Cond           1 Channel    1/4DIN", "58001306    M300 Multi            2 Channel    1/4DIN", "58002311    M300 pH/ORP     1 Channel    1/2DIN", "58001313    M300 DO              1 Channel    1/2DIN", "58001314    M300 Cond           1 Channel    1/2DIN", "58001316    M300 Multi            2 Channel    1/2DIN"})
        Me.ComboM200.Font = New System.Drawing.Font("Courier New", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboM200.FormattingEnabled = True
        Me.ComboM200.Items.AddRange(New Object() {"52121554    M200  easy     1 Channel    1/4DIN  ", "52121556    M200  easy     2 Channel    1/4DIN  ", "52121555    M200  easy     1 Channel    1/2DIN  ", "52121557    M200  easy     2 Channel    1/2DIN  "})
        Me.ComboM200.Location = New System.Drawing.Point(16, 130)
        Me.ComboM200.MaxDropDownItems = 10
        Me.ComboM200.Name = "ComboM200"
        Me.ComboM200.Size = New System.Drawing.Size(550, 29)
        Me.ComboM200.TabIndex = 3
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox2.Controls.Add(Me.ComboM200)
        Me.GroupBox2.Controls.Add(Me.ButtonOK)
        Me.GroupBox2.Controls.Add(Me.ComboM300)
        Me.GroupBox2.Controls.Add(Me.M200Button)
        Me.GroupBox2.Controls.Add(Me.M300Button)
        Me.GroupBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox2.Location = New System.Drawing.Point(20, 58)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(586, 212)
        Me.GroupBox2.TabIndex = 5
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Transmitter Selection"
        '
        'M300Button
        '
        Me.M300Button.AutoSize = True
        Me.M300Button.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.M300Button.Location = New System.Drawing.Point(16, 27)
        Me.M300Button.Name = "M300Button"
        Me.M300Button.Size = New System.Drawing.Size(265, 29)
        Me.M300Button.TabIndex = 0
        Me.M300Button.TabStop = True
        Me.M300Button.Text = "M300 Series Transmitter"
        Me.M300Button.UseVisualStyleBackColor = True
        '
        'ButtonOK
        '
        Me.ButtonOK.BackColor = System.Drawing.SystemColors.Control
        Me.ButtonOK.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonOK.Location = New System.Drawing.Point(440, 174)
        Me.ButtonOK.Name = "ButtonOK"
        Me.ButtonOK.Size = New System.Drawing.Size(126, 32)
        Me.ButtonOK.TabIndex = 6
        Me.ButtonOK.Text = "OK"
        Me.ButtonOK.UseVisualStyleBackColor = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(22, 21)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(549, 25)
        Me.Label1.TabIndex = 7
        Me.Label1.Text = "Select the Transmitter Model and Then Press OK Button"
        '
        'SelectMeter
        '
        Me.AcceptButton = Me.ButtonOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(618, 282)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.GroupBox2)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.KeyPreview = True
        Me.Name = "SelectMeter"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Select Transmitter Model and Part Number"
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents M200Button As System.Windows.Forms.RadioButton
    Friend WithEvents ComboM300 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboM200 As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents ButtonOK As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents M300Button As System.Windows.Forms.RadioButton
End Class
