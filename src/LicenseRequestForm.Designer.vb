<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
<Global.System.Runtime.InteropServices.ComVisible(False)> _
Partial Class LicenseRequestForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(LicenseRequestForm))
        Me.txtUSB = New System.Windows.Forms.TextBox()
        Me.txt3010 = New System.Windows.Forms.TextBox()
        Me.cmdOK = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.lblerr2 = New System.Windows.Forms.Label()
        Me.lblErr1 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.rb2008 = New System.Windows.Forms.RadioButton()
        Me.txt2008 = New System.Windows.Forms.TextBox()
        Me.rbUSB = New System.Windows.Forms.RadioButton()
        Me.rb3010 = New System.Windows.Forms.RadioButton()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'txtUSB
        '
        Me.txtUSB.BackColor = System.Drawing.Color.White
        Me.txtUSB.Location = New System.Drawing.Point(45, 147)
        Me.txtUSB.Name = "txtUSB"
        Me.txtUSB.ReadOnly = True
        Me.txtUSB.Size = New System.Drawing.Size(267, 20)
        Me.txtUSB.TabIndex = 2
        '
        'txt3010
        '
        Me.txt3010.BackColor = System.Drawing.Color.White
        Me.txt3010.Location = New System.Drawing.Point(45, 48)
        Me.txt3010.Name = "txt3010"
        Me.txt3010.ReadOnly = True
        Me.txt3010.Size = New System.Drawing.Size(267, 20)
        Me.txt3010.TabIndex = 1
        '
        'cmdOK
        '
        Me.cmdOK.Location = New System.Drawing.Point(143, 275)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.Size = New System.Drawing.Size(66, 22)
        Me.cmdOK.TabIndex = 0
        Me.cmdOK.Text = "OK"
        Me.cmdOK.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.GroupBox3)
        Me.GroupBox1.Controls.Add(Me.GroupBox2)
        Me.GroupBox1.Controls.Add(Me.cmdOK)
        Me.GroupBox1.Location = New System.Drawing.Point(10, 6)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(358, 306)
        Me.GroupBox1.TabIndex = 9
        Me.GroupBox1.TabStop = False
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.lblerr2)
        Me.GroupBox3.Controls.Add(Me.lblErr1)
        Me.GroupBox3.ForeColor = System.Drawing.Color.Navy
        Me.GroupBox3.Location = New System.Drawing.Point(14, 203)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(329, 60)
        Me.GroupBox3.TabIndex = 12
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Comment"
        '
        'lblerr2
        '
        Me.lblerr2.AutoSize = True
        Me.lblerr2.ForeColor = System.Drawing.Color.Black
        Me.lblerr2.Location = New System.Drawing.Point(56, 37)
        Me.lblerr2.Name = "lblerr2"
        Me.lblerr2.Size = New System.Drawing.Size(198, 13)
        Me.lblerr2.TabIndex = 7
        Me.lblerr2.Text = "Please contact license@vendor.example"
        '
        'lblErr1
        '
        Me.lblErr1.AutoSize = True
        Me.lblErr1.ForeColor = System.Drawing.Color.Black
        Me.lblErr1.Location = New System.Drawing.Point(56, 18)
        Me.lblErr1.Name = "lblErr1"
        Me.lblErr1.Size = New System.Drawing.Size(161, 13)
        Me.lblErr1.TabIndex = 6
        Me.lblErr1.Text = "Error retreiving Locking Codes.   "
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.rb2008)
        Me.GroupBox2.Controls.Add(Me.txt2008)
        Me.GroupBox2.Controls.Add(Me.rbUSB)
        Me.GroupBox2.Controls.Add(Me.rb3010)
        Me.GroupBox2.Controls.Add(Me.txtUSB)
        Me.GroupBox2.Controls.Add(Me.txt3010)
        Me.GroupBox2.ForeColor = System.Drawing.Color.Navy
        Me.GroupBox2.Location = New System.Drawing.Point(14, 14)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(329, 183)
        Me.GroupBox2.TabIndex = 0
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Locking Codes"
        '
        'rb2008
        '
        Me.rb2008.AutoSize = True
        Me.rb2008.ForeColor = System.Drawing.Color.Black
        Me.rb2008.Location = New System.Drawing.Point(27, 74)
        Me.rb2008.Name = "rb2008"
        Me.rb2008.Size = New System.Drawing.Size(168, 17)
        Me.rb2008.TabIndex = 4
        Me.rb2008.Text = "Machine Locking Code (2008)"
        Me.rb2008.UseVisualStyleBackColor = True
        '
        'txt2008
        '
        Me.txt2008.BackColor = System.Drawing.Color.White
        Me.txt2008.Location = New System.Drawing.Point(45, 97)
        Me.txt2008.Name = "txt2008"
        Me.txt2008.ReadOnly = True
        Me.txt2008.Size = New System.Drawing.Size(267, 20)
        Me.txt2008.TabIndex = 3
        '
        'rbUSB
        '
        Me.rbUSB.AutoSize = True
        Me.rbUSB.ForeColor = System.Drawing.Color.Black
        Me.rbUSB.Location = New System.Drawing.Point(27, 124)
        Me.rbUSB.Name = "rbUSB"
        Me.rbUSB.Size = New System.Drawing.Size(137, 17)
        Me.rbUSB.TabIndex = 2
        Me.rbUSB.Text = "USB Key Locking Code"
        Me.rbUSB.UseVisualStyleBackColor = True
        '
        'rb3010
        '
        Me.rb3010.AutoSize = True
        Me.rb3010.ForeColor = System.Drawing.Color.Black
        Me.rb3010.Location = New System.Drawing.Point(27, 25)
        Me.rb3010.Name = "rb3010"
        Me.rb3010.Size = New System.Drawing.Size(168, 17)
        Me.rb3010.TabIndex = 1
        Me.rb3010.Text = "Machine Locking Code (3010)"
        Me.rb3010.UseVisualStyleBackColor = True
        '
        'LicenseRequestForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(377, 315)
        Me.Controls.Add(Me.GroupBox1)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "LicenseRequestForm"
        Me.Text = " License Request"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents txtUSB As TextBox
    Friend WithEvents txt3010 As TextBox
    Friend WithEvents cmdOK As Button
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents GroupBox2 As GroupBox
    Friend WithEvents rbUSB As RadioButton
    Friend WithEvents rb3010 As RadioButton
    Friend WithEvents rb2008 As RadioButton
    Friend WithEvents txt2008 As TextBox
    Friend WithEvents GroupBox3 As GroupBox
    Friend WithEvents lblerr2 As Label
    Friend WithEvents lblErr1 As Label
End Class
