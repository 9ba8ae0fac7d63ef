<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmMain
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents LogOff As System.Windows.Forms.Label
    Friend WithEvents Programs As System.Windows.Forms.Label
    Friend WithEvents MainMenu As System.Windows.Forms.Panel
    Friend WithEvents MenuButton As System.Windows.Forms.Label

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmMain))
        Me.MenuButton = New System.Windows.Forms.Label
        Me.MainMenu = New System.Windows.Forms.Panel
        Me.LogOff = New System.Windows.Forms.Label
        Me.Programs = New System.Windows.Forms.Label
        Me.MainMenu.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuButton
        '
        Me.MenuButton.BackColor = System.Drawing.Color.Transparent
        Me.MenuButton.ForeColor = System.Drawing.Color.Black
        Me.MenuButton.Image = CType(resources.GetObject("MenuButton.Image"), System.Drawing.Image)
        Me.MenuButton.Location = New System.Drawing.Point(56, 24)
        Me.MenuButton.Name = "MenuButton"
        Me.MenuButton.Size = New System.Drawing.Size(24, 24)
        Me.MenuButton.TabIndex = 0
        '
        'MainMenu
        '
        Me.MainMenu.BackColor = System.Drawing.Color.DimGray
        Me.MainMenu.Controls.Add(Me.LogOff)
        Me.MainMenu.Controls.Add(Me.Programs)
        Me.MainMenu.Location = New System.Drawing.Point(80, 56)
        Me.MainMenu.Name = "MainMenu"
        Me.MainMenu.Size = New System.Drawing.Size(104, 104)
        Me.MainMenu.TabIndex = 1
        Me.MainMenu.Visible = False
        '
        'LogOff
        '
        Me.LogOff.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LogOff.Location = New System.Drawing.Point(0, 80)
        Me.LogOff.Name = "LogOff"
        Me.LogOff.Size = New System.Drawing.Size(104, 23)
        Me.LogOff.TabIndex = 1
        Me.LogOff.Text = "Log Off"
        Me.LogOff.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'Programs
        '
        Me.Programs.BackColor = System.Drawing.Color.Transparent
        Me.Programs.Location = New System.Drawing.Point(0, 0)
        Me.Programs.Name = "Programs"
        Me.Programs.TabIndex = 0
        Me.Programs.Text = "Programs"
        Me.Programs.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'frmMain
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.ClientSize = New System.Drawing.Size(1024, 768)
        Me.Controls.Add(Me.MainMenu)
        Me.Controls.Add(Me.MenuButton)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "frmMain"
        Me.Text = "Desktop"
        Me.TransparencyKey = System.Drawing.Color.FromArgb(128, 255, 255)
        Me.MainMenu.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
