<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class activateForm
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
        Me.gamebox = New System.Windows.Forms.PictureBox()
        Me.gamename = New System.Windows.Forms.Label()
        Me.lblactivate = New System.Windows.Forms.Label()
        Me.activebox = New System.Windows.Forms.TextBox()
        Me.panelactive = New System.Windows.Forms.Panel()
        Me.btncheck = New System.Windows.Forms.Button()
        Me.btncode = New System.Windows.Forms.Button()
        Me.lblformat = New System.Windows.Forms.Label()
        Me.lblcode = New System.Windows.Forms.Label()
        Me.btnclose = New System.Windows.Forms.Button()
        CType(Me.gamebox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panelactive.SuspendLayout()
        Me.SuspendLayout()
        '
        'gamebox
        '
        Me.gamebox.Location = New System.Drawing.Point(2, 39)
        Me.gamebox.Name = "gamebox"
        Me.gamebox.Size = New System.Drawing.Size(294, 408)
        Me.gamebox.TabIndex = 0
        Me.gamebox.TabStop = False
        '
        'gamename
        '
        Me.gamename.AutoSize = True
        Me.gamename.ForeColor = System.Drawing.SystemColors.ControlLightLight
        Me.gamename.Location = New System.Drawing.Point(356, 85)
        Me.gamename.Name = "gamename"
        Me.gamename.Size = New System.Drawing.Size(39, 13)
        Me.gamename.TabIndex = 1
        Me.gamename.Text = "Label1"
        '
        'lblactivate
        '
        Me.lblactivate.AutoSize = True
        Me.lblactivate.Location = New System.Drawing.Point(325, 138)
        Me.lblactivate.Name = "lblactivate"
        Me.lblactivate.Size = New System.Drawing.Size(18, 13)
        Me.lblactivate.TabIndex = 2
        Me.lblactivate.Text = "txt"
        '
        'activebox
        '
        Me.activebox.Location = New System.Drawing.Point(3, 6)
        Me.activebox.Name = "activebox"
        Me.activebox.Size = New System.Drawing.Size(377, 20)
        Me.activebox.TabIndex = 3
        '
        'panelactive
        '
        Me.panelactive.Controls.Add(Me.activebox)
        Me.panelactive.Location = New System.Drawing.Point(349, 199)
        Me.panelactive.Name = "panelactive"
        Me.panelactive.Size = New System.Drawing.Size(383, 30)
        Me.panelactive.TabIndex = 4
        '
        'btncheck
        '
        Me.btncheck.Location = New System.Drawing.Point(584, 260)
        Me.btncheck.Name = "btncheck"
        Me.btncheck.Size = New System.Drawing.Size(133, 36)
        Me.btncheck.TabIndex = 5
        Me.btncheck.Text = "Button1"
        Me.btncheck.UseVisualStyleBackColor = True
        '
        'btncode
        '
        Me.btncode.Location = New System.Drawing.Point(371, 260)
        Me.btncode.Name = "btncode"
        Me.btncode.Size = New System.Drawing.Size(131, 36)
        Me.btncode.TabIndex = 6
        Me.btncode.Text = "Button1"
        Me.btncode.UseVisualStyleBackColor = True
        '
        'lblformat
        '
        Me.lblformat.AutoSize = True
        Me.lblformat.Location = New System.Drawing.Point(328, 329)
        Me.lblformat.Name = "lblformat"
        Me.lblformat.Size = New System.Drawing.Size(39, 13)
        Me.lblformat.TabIndex = 7
        Me.lblformat.Text = "Label1"
        '
        'lblcode
        '
        Me.lblcode.AutoSize = True
        Me.lblcode.Location = New System.Drawing.Point(328, 352)
        Me.lblcode.Name = "lblcode"
        Me.lblcode.Size = New System.Drawing.Size(39, 13)
        Me.lblcode.TabIndex = 8
        Me.lblcode.Text = "Label1"
        '
        'btnclose
        '
        Me.btnclose.Location = New System.Drawing.Point(758, 6)
        Me.btnclose.Name = "btnclose"
        Me.btnclose.Size = New System.Drawing.Size(30, 30)
        Me.btnclose.TabIndex = 9
        Me.btnclose.Text = "Button1"
        Me.btnclose.UseVisualStyleBackColor = True
        '
        'activateForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = My.Resources.Resources.activatepanel
        Me.ClientSize = New System.Drawing.Size(800, 450)
        Me.Controls.Add(Me.btnclose)
        Me.Controls.Add(Me.lblcode)
        Me.Controls.Add(Me.lblformat)
        Me.Controls.Add(Me.btncode)
        Me.Controls.Add(Me.btncheck)
        Me.Controls.Add(Me.panelactive)
        Me.Controls.Add(Me.lblactivate)
        Me.Controls.Add(Me.gamename)
        Me.Controls.Add(Me.gamebox)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "activateForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Activate"
        CType(Me.gamebox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panelactive.ResumeLayout(False)
        Me.panelactive.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents gamebox As PictureBox
    Friend WithEvents gamename As Label
    Friend WithEvents lblactivate As Label
    Friend WithEvents activebox As TextBox
    Friend WithEvents panelactive As Panel
    Friend WithEvents btncheck As Button
    Friend WithEvents btncode As Button
    Friend WithEvents lblformat As Label
    Friend WithEvents lblcode As Label
    Friend WithEvents btnclose As Button
End Class
