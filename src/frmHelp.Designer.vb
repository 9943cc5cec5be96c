<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmHelp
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
        Me.txtHelp = New System.Windows.Forms.TextBox()
        Me.SuspendLayout()
        '
        'txtHelp
        '
        Me.txtHelp.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtHelp.Location = New System.Drawing.Point(12, 12)
        Me.txtHelp.Multiline = True
        Me.txtHelp.Name = "txtHelp"
        Me.txtHelp.ReadOnly = True
        Me.txtHelp.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtHelp.Size = New System.Drawing.Size(436, 300)
        Me.txtHelp.TabIndex = 0
        Me.txtHelp.Text = "1. Click ""..."" and choose the folder that holds jk.exe. It is remembered for the next start." & vbCrLf & vbCrLf & _
            "2. The launcher makes the folders Mods and Cogs there. Each mod is a folder under Mods holding its .gob files; each cog set is a folder under Cogs holding its .cog files." & vbCrLf & vbCrLf & _
            "3. Tick the mods and cogs to use. Tick -windowgui to start the game with -windowgui." & vbCrLf & vbCrLf & _
            "4. Launch JK empties Mods\UseTheseMods and copies the ticked mods' .gob files into it, empties Resource\Cog (every file in it goes) and copies the ticked cogs' .cog files into it, then starts jk.exe."
        '
        'frmHelp
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(460, 324)
        Me.Controls.Add(Me.txtHelp)
        Me.MaximizeBox = False
        Me.Name = "frmHelp"
        Me.Text = "Help"
        Me.TopMost = True
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtHelp As System.Windows.Forms.TextBox

End Class
