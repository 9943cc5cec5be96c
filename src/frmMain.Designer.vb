<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMain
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
        Me.modList = New System.Windows.Forms.CheckedListBox()
        Me.btnPathSelect = New System.Windows.Forms.Button()
        Me.fileBrowser = New System.Windows.Forms.FolderBrowserDialog()
        Me.jkPATH = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cogList = New System.Windows.Forms.CheckedListBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.btnLaunch = New System.Windows.Forms.Button()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.btnHelp = New System.Windows.Forms.Button()
        Me.btnCredit = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'modList
        '
        Me.modList.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.modList.FormattingEnabled = True
        Me.modList.Location = New System.Drawing.Point(18, 57)
        Me.modList.Name = "modList"
        Me.modList.Size = New System.Drawing.Size(430, 136)
        Me.modList.TabIndex = 0
        '
        'btnPathSelect
        '
        Me.btnPathSelect.Location = New System.Drawing.Point(12, 5)
        Me.btnPathSelect.Name = "btnPathSelect"
        Me.btnPathSelect.Size = New System.Drawing.Size(24, 20)
        Me.btnPathSelect.TabIndex = 1
        Me.btnPathSelect.Text = "..."
        Me.btnPathSelect.UseVisualStyleBackColor = True
        '
        'jkPATH
        '
        Me.jkPATH.AutoSize = True
        Me.jkPATH.BackColor = System.Drawing.Color.Transparent
        Me.jkPATH.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.jkPATH.Location = New System.Drawing.Point(42, 9)
        Me.jkPATH.Name = "jkPATH"
        Me.jkPATH.Size = New System.Drawing.Size(63, 16)
        Me.jkPATH.TabIndex = 2
        Me.jkPATH.Text = "JK Path:"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(15, 38)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(48, 16)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "Mods:"
        '
        'cogList
        '
        Me.cogList.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cogList.FormattingEnabled = True
        Me.cogList.Location = New System.Drawing.Point(18, 222)
        Me.cogList.Name = "cogList"
        Me.cogList.Size = New System.Drawing.Size(430, 136)
        Me.cogList.TabIndex = 4
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(15, 203)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(46, 16)
        Me.Label2.TabIndex = 5
        Me.Label2.Text = "Cogs:"
        '
        'btnLaunch
        '
        Me.btnLaunch.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnLaunch.Location = New System.Drawing.Point(298, 364)
        Me.btnLaunch.Name = "btnLaunch"
        Me.btnLaunch.Size = New System.Drawing.Size(150, 26)
        Me.btnLaunch.TabIndex = 6
        Me.btnLaunch.Text = "Launch JK"
        Me.btnLaunch.UseVisualStyleBackColor = True
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox1.Location = New System.Drawing.Point(20, 363)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(102, 20)
        Me.CheckBox1.TabIndex = 7
        Me.CheckBox1.Text = "-windowgui"
        Me.CheckBox1.UseVisualStyleBackColor = True
        '
        'btnHelp
        '
        Me.btnHelp.Location = New System.Drawing.Point(382, 396)
        Me.btnHelp.Name = "btnHelp"
        Me.btnHelp.Size = New System.Drawing.Size(66, 25)
        Me.btnHelp.TabIndex = 8
        Me.btnHelp.Text = "Help"
        Me.btnHelp.UseVisualStyleBackColor = True
        '
        'btnCredit
        '
        Me.btnCredit.Location = New System.Drawing.Point(310, 396)
        Me.btnCredit.Name = "btnCredit"
        Me.btnCredit.Size = New System.Drawing.Size(66, 25)
        Me.btnCredit.TabIndex = 9
        Me.btnCredit.Text = "Credit"
        Me.btnCredit.UseVisualStyleBackColor = True
        '
        'frmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(460, 425)
        Me.Controls.Add(Me.btnCredit)
        Me.Controls.Add(Me.btnHelp)
        Me.Controls.Add(Me.CheckBox1)
        Me.Controls.Add(Me.btnLaunch)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.cogList)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.jkPATH)
        Me.Controls.Add(Me.btnPathSelect)
        Me.Controls.Add(Me.modList)
        Me.MaximizeBox = False
        Me.Name = "frmMain"
        Me.Text = "JK Mod Launcher"
        Me.TopMost = True
        Me.TransparencyKey = System.Drawing.Color.DarkRed
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents modList As System.Windows.Forms.CheckedListBox
    Friend WithEvents btnPathSelect As System.Windows.Forms.Button
    Friend WithEvents fileBrowser As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents jkPATH As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cogList As System.Windows.Forms.CheckedListBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents btnLaunch As System.Windows.Forms.Button
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents btnHelp As System.Windows.Forms.Button
    Friend WithEvents btnCredit As System.Windows.Forms.Button

End Class
