<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Main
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

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.bShowBlur = New System.Windows.Forms.Button()
        Me.bHideBlur = New System.Windows.Forms.Button()
        Me.plDeveloper = New System.Windows.Forms.Panel()
        Me.lllDeveloper = New System.Windows.Forms.LinkLabel()
        Me.llDeveloper = New System.Windows.Forms.Label()
        Me.pbDeveloper = New System.Windows.Forms.PictureBox()
        Me.plDeveloper.SuspendLayout()
        CType(Me.pbDeveloper, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'bShowBlur
        '
        Me.bShowBlur.Font = New System.Drawing.Font("Segoe UI Semibold", 12.0!)
        Me.bShowBlur.Location = New System.Drawing.Point(127, 12)
        Me.bShowBlur.Name = "bShowBlur"
        Me.bShowBlur.Size = New System.Drawing.Size(109, 50)
        Me.bShowBlur.TabIndex = 1
        Me.bShowBlur.Text = "Show Blur"
        Me.bShowBlur.UseVisualStyleBackColor = True
        '
        'bHideBlur
        '
        Me.bHideBlur.Font = New System.Drawing.Font("Segoe UI Semibold", 12.0!)
        Me.bHideBlur.Location = New System.Drawing.Point(12, 12)
        Me.bHideBlur.Name = "bHideBlur"
        Me.bHideBlur.Size = New System.Drawing.Size(109, 50)
        Me.bHideBlur.TabIndex = 0
        Me.bHideBlur.Text = "Hide Blur"
        Me.bHideBlur.UseVisualStyleBackColor = True
        '
        'plDeveloper
        '
        Me.plDeveloper.Controls.Add(Me.lllDeveloper)
        Me.plDeveloper.Controls.Add(Me.llDeveloper)
        Me.plDeveloper.Controls.Add(Me.pbDeveloper)
        Me.plDeveloper.Location = New System.Drawing.Point(12, 68)
        Me.plDeveloper.Name = "plDeveloper"
        Me.plDeveloper.Size = New System.Drawing.Size(224, 50)
        Me.plDeveloper.TabIndex = 2
        '
        'lllDeveloper
        '
        Me.lllDeveloper.AutoSize = True
        Me.lllDeveloper.Font = New System.Drawing.Font("Segoe Print", 8.0!, System.Drawing.FontStyle.Bold)
        Me.lllDeveloper.Location = New System.Drawing.Point(78, 27)
        Me.lllDeveloper.Name = "lllDeveloper"
        Me.lllDeveloper.Size = New System.Drawing.Size(116, 19)
        Me.lllDeveloper.TabIndex = 2
        Me.lllDeveloper.TabStop = True
        Me.lllDeveloper.Text = "lantevan.com"
        '
        'llDeveloper
        '
        Me.llDeveloper.AutoSize = True
        Me.llDeveloper.Font = New System.Drawing.Font("Segoe Print", 9.5!, System.Drawing.FontStyle.Bold)
        Me.llDeveloper.Location = New System.Drawing.Point(80, 3)
        Me.llDeveloper.Name = "llDeveloper"
        Me.llDeveloper.Size = New System.Drawing.Size(111, 23)
        Me.llDeveloper.TabIndex = 1
        Me.llDeveloper.Text = "Brinolia Bramevel"
        '
        'pbDeveloper
        '
        Me.pbDeveloper.Image = Global.W7ABT.My.Resources.Resources.dev
        Me.pbDeveloper.Location = New System.Drawing.Point(26, 0)
        Me.pbDeveloper.Name = "pbDeveloper"
        Me.pbDeveloper.Size = New System.Drawing.Size(50, 50)
        Me.pbDeveloper.TabIndex = 0
        Me.pbDeveloper.TabStop = False
        '
        'Main
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(248, 130)
        Me.Controls.Add(Me.plDeveloper)
        Me.Controls.Add(Me.bHideBlur)
        Me.Controls.Add(Me.bShowBlur)
        Me.Font = New System.Drawing.Font("Segoe UI Semibold", 9.0!)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Main"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Windows 7 Aero Blur Tweaker 32-bit"
        Me.TopMost = True
        Me.plDeveloper.ResumeLayout(False)
        Me.plDeveloper.PerformLayout()
        CType(Me.pbDeveloper, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents bShowBlur As System.Windows.Forms.Button
    Friend WithEvents bHideBlur As System.Windows.Forms.Button
    Friend WithEvents plDeveloper As System.Windows.Forms.Panel
    Friend WithEvents lllDeveloper As System.Windows.Forms.LinkLabel
    Friend WithEvents llDeveloper As System.Windows.Forms.Label
    Friend WithEvents pbDeveloper As System.Windows.Forms.PictureBox

End Class
