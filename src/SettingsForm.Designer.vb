<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SettingsForm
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
        Me.PanelTop = New System.Windows.Forms.Panel()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.lblfromname = New System.Windows.Forms.Label()
        Me.iconapp = New System.Windows.Forms.PictureBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.tbxusername = New System.Windows.Forms.TextBox()
        Me.gamefolder = New System.Windows.Forms.Button()
        Me.savefolder = New System.Windows.Forms.Button()
        Me.repairgame = New System.Windows.Forms.Button()
        Me.cleaninstall = New System.Windows.Forms.Button()
        Me.PanelTop.SuspendLayout()
        CType(Me.iconapp, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PanelTop
        '
        Me.PanelTop.BackColor = System.Drawing.Color.Transparent
        Me.PanelTop.Controls.Add(Me.btnClose)
        Me.PanelTop.Controls.Add(Me.lblfromname)
        Me.PanelTop.Controls.Add(Me.iconapp)
        Me.PanelTop.Location = New System.Drawing.Point(0, -1)
        Me.PanelTop.Name = "PanelTop"
        Me.PanelTop.Size = New System.Drawing.Size(570, 37)
        Me.PanelTop.TabIndex = 0
        '
        'btnClose
        '
        Me.btnClose.ForeColor = System.Drawing.SystemColors.ControlLightLight
        Me.btnClose.Location = New System.Drawing.Point(529, 3)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(38, 31)
        Me.btnClose.TabIndex = 1
        Me.btnClose.Text = "X"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'lblfromname
        '
        Me.lblfromname.AutoSize = True
        Me.lblfromname.Location = New System.Drawing.Point(37, 12)
        Me.lblfromname.Name = "lblfromname"
        Me.lblfromname.Size = New System.Drawing.Size(39, 13)
        Me.lblfromname.TabIndex = 1
        Me.lblfromname.Text = "Label1"
        '
        'iconapp
        '
        Me.iconapp.Location = New System.Drawing.Point(7, 7)
        Me.iconapp.Name = "iconapp"
        Me.iconapp.Size = New System.Drawing.Size(24, 24)
        Me.iconapp.TabIndex = 0
        Me.iconapp.TabStop = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Orbitron", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlLightLight
        Me.Label1.Location = New System.Drawing.Point(139, 76)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(100, 19)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "NickName:"
        '
        'tbxusername
        '
        Me.tbxusername.Location = New System.Drawing.Point(245, 77)
        Me.tbxusername.Name = "tbxusername"
        Me.tbxusername.Size = New System.Drawing.Size(180, 20)
        Me.tbxusername.TabIndex = 2
        '
        'gamefolder
        '
        Me.gamefolder.Location = New System.Drawing.Point(310, 199)
        Me.gamefolder.Name = "gamefolder"
        Me.gamefolder.Size = New System.Drawing.Size(170, 37)
        Me.gamefolder.TabIndex = 3
        Me.gamefolder.Text = "Button1"
        Me.gamefolder.UseVisualStyleBackColor = True
        '
        'savefolder
        '
        Me.savefolder.Location = New System.Drawing.Point(310, 135)
        Me.savefolder.Name = "savefolder"
        Me.savefolder.Size = New System.Drawing.Size(170, 37)
        Me.savefolder.TabIndex = 4
        Me.savefolder.Text = "Button1"
        Me.savefolder.UseVisualStyleBackColor = True
        '
        'repairgame
        '
        Me.repairgame.Location = New System.Drawing.Point(77, 135)
        Me.repairgame.Name = "repairgame"
        Me.repairgame.Size = New System.Drawing.Size(170, 37)
        Me.repairgame.TabIndex = 5
        Me.repairgame.Text = "Button1"
        Me.repairgame.UseVisualStyleBackColor = True
        '
        'cleaninstall
        '
        Me.cleaninstall.Location = New System.Drawing.Point(77, 199)
        Me.cleaninstall.Name = "cleaninstall"
        Me.cleaninstall.Size = New System.Drawing.Size(170, 37)
        Me.cleaninstall.TabIndex = 6
        Me.cleaninstall.Text = "Button1"
        Me.cleaninstall.UseVisualStyleBackColor = True
        '
        'SettingsForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoValidate = System.Windows.Forms.AutoValidate.EnableAllowFocusChange
        Me.BackgroundImage = My.Resources.Resources.panelsettings
        Me.ClientSize = New System.Drawing.Size(570, 285)
        Me.Controls.Add(Me.cleaninstall)
        Me.Controls.Add(Me.repairgame)
        Me.Controls.Add(Me.savefolder)
        Me.Controls.Add(Me.gamefolder)
        Me.Controls.Add(Me.tbxusername)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.PanelTop)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "SettingsForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Settings"
        Me.PanelTop.ResumeLayout(False)
        Me.PanelTop.PerformLayout()
        CType(Me.iconapp, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents PanelTop As Panel
    Friend WithEvents lblfromname As Label
    Friend WithEvents iconapp As PictureBox
    Friend WithEvents btnClose As Button
    Friend WithEvents Label1 As Label
    Friend WithEvents tbxusername As TextBox
    Friend WithEvents gamefolder As Button
    Friend WithEvents savefolder As Button
    Friend WithEvents repairgame As Button
    Friend WithEvents cleaninstall As Button
End Class
