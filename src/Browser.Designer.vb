Partial Class Browser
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

    Friend WithEvents internetExplorer As AxSHDocVw.AxWebBrowser
    Friend WithEvents BtnForward As button.UI.SkinnedButton
    Friend WithEvents BtnBack As button.UI.SkinnedButton
    Friend WithEvents BtnPrint As button.UI.SkinnedButton
    Friend WithEvents BtnExit As button.UI.SkinnedButton
    Friend WithEvents BtnAbout As button.UI.SkinnedButton

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(Browser))
        Me.internetExplorer = New AxSHDocVw.AxWebBrowser()
        Me.BtnForward = New button.UI.SkinnedButton()
        Me.BtnBack = New button.UI.SkinnedButton()
        Me.BtnPrint = New button.UI.SkinnedButton()
        Me.BtnExit = New button.UI.SkinnedButton()
        Me.BtnAbout = New button.UI.SkinnedButton()
        CType(Me.internetExplorer, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'internetExplorer
        '
        Me.internetExplorer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.internetExplorer.Enabled = True
        Me.internetExplorer.Location = New System.Drawing.Point(0, 35)
        Me.internetExplorer.OcxState = CType(resources.GetObject("internetExplorer.OcxState"), System.Windows.Forms.AxHost.State)
        Me.internetExplorer.Size = New System.Drawing.Size(792, 578)
        Me.internetExplorer.TabIndex = 0
        '
        'BtnForward
        '
        Me.BtnForward.BackColor = System.Drawing.Color.Transparent
        Me.BtnForward.DefaultImage = CType(resources.GetObject("BtnForward.DefaultImage"), System.Drawing.Image)
        Me.BtnForward.DisabledImage = CType(resources.GetObject("BtnForward.DisabledImage"), System.Drawing.Image)
        Me.BtnForward.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnForward.ForeColor = System.Drawing.Color.White
        Me.BtnForward.HoverImage = CType(resources.GetObject("BtnForward.HoverImage"), System.Drawing.Image)
        Me.BtnForward.Location = New System.Drawing.Point(92, 4)
        Me.BtnForward.Name = "BtnForward"
        Me.BtnForward.NormalImage = CType(resources.GetObject("BtnForward.NormalImage"), System.Drawing.Image)
        Me.BtnForward.PressedImage = CType(resources.GetObject("BtnForward.PressedImage"), System.Drawing.Image)
        Me.BtnForward.Size = New System.Drawing.Size(80, 24)
        Me.BtnForward.TabIndex = 0
        Me.BtnForward.Text = "&Forward"
        '
        'BtnBack
        '
        Me.BtnBack.BackColor = System.Drawing.Color.Transparent
        Me.BtnBack.DefaultImage = CType(resources.GetObject("BtnBack.DefaultImage"), System.Drawing.Image)
        Me.BtnBack.DisabledImage = CType(resources.GetObject("BtnBack.DisabledImage"), System.Drawing.Image)
        Me.BtnBack.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnBack.ForeColor = System.Drawing.Color.White
        Me.BtnBack.HoverImage = CType(resources.GetObject("BtnBack.HoverImage"), System.Drawing.Image)
        Me.BtnBack.Location = New System.Drawing.Point(4, 4)
        Me.BtnBack.Name = "BtnBack"
        Me.BtnBack.NormalImage = CType(resources.GetObject("BtnBack.NormalImage"), System.Drawing.Image)
        Me.BtnBack.PressedImage = CType(resources.GetObject("BtnBack.PressedImage"), System.Drawing.Image)
        Me.BtnBack.Size = New System.Drawing.Size(80, 24)
        Me.BtnBack.TabIndex = 22
        Me.BtnBack.Text = "&Back"
        '
        'BtnPrint
        '
        Me.BtnPrint.BackColor = System.Drawing.Color.Transparent
        Me.BtnPrint.DefaultImage = CType(resources.GetObject("BtnPrint.DefaultImage"), System.Drawing.Image)
        Me.BtnPrint.DisabledImage = Nothing
        Me.BtnPrint.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnPrint.ForeColor = System.Drawing.Color.White
        Me.BtnPrint.HoverImage = CType(resources.GetObject("BtnPrint.HoverImage"), System.Drawing.Image)
        Me.BtnPrint.Location = New System.Drawing.Point(224, 4)
        Me.BtnPrint.Name = "BtnPrint"
        Me.BtnPrint.NormalImage = CType(resources.GetObject("BtnPrint.NormalImage"), System.Drawing.Image)
        Me.BtnPrint.PressedImage = CType(resources.GetObject("BtnPrint.PressedImage"), System.Drawing.Image)
        Me.BtnPrint.Size = New System.Drawing.Size(80, 24)
        Me.BtnPrint.TabIndex = 23
        Me.BtnPrint.Text = "&Print Page"
        '
        'BtnExit
        '
        Me.BtnExit.BackColor = System.Drawing.Color.Transparent
        Me.BtnExit.DefaultImage = CType(resources.GetObject("BtnExit.DefaultImage"), System.Drawing.Image)
        Me.BtnExit.DisabledImage = Nothing
        Me.BtnExit.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnExit.ForeColor = System.Drawing.Color.White
        Me.BtnExit.HoverImage = CType(resources.GetObject("BtnExit.HoverImage"), System.Drawing.Image)
        Me.BtnExit.Location = New System.Drawing.Point(704, 4)
        Me.BtnExit.Name = "BtnExit"
        Me.BtnExit.NormalImage = CType(resources.GetObject("BtnExit.NormalImage"), System.Drawing.Image)
        Me.BtnExit.PressedImage = CType(resources.GetObject("BtnExit.PressedImage"), System.Drawing.Image)
        Me.BtnExit.Size = New System.Drawing.Size(80, 24)
        Me.BtnExit.TabIndex = 24
        Me.BtnExit.Text = "&Exit"
        '
        'BtnAbout
        '
        Me.BtnAbout.BackColor = System.Drawing.Color.Transparent
        Me.BtnAbout.DefaultImage = CType(resources.GetObject("BtnAbout.DefaultImage"), System.Drawing.Image)
        Me.BtnAbout.DisabledImage = Nothing
        Me.BtnAbout.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnAbout.ForeColor = System.Drawing.Color.White
        Me.BtnAbout.HoverImage = CType(resources.GetObject("BtnAbout.HoverImage"), System.Drawing.Image)
        Me.BtnAbout.Location = New System.Drawing.Point(612, 4)
        Me.BtnAbout.Name = "BtnAbout"
        Me.BtnAbout.NormalImage = CType(resources.GetObject("BtnAbout.NormalImage"), System.Drawing.Image)
        Me.BtnAbout.PressedImage = CType(resources.GetObject("BtnAbout.PressedImage"), System.Drawing.Image)
        Me.BtnAbout.Size = New System.Drawing.Size(80, 24)
        Me.BtnAbout.TabIndex = 26
        Me.BtnAbout.Text = "&About"
        '
        'Browser
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(792, 613)
        Me.Controls.Add(Me.BtnAbout)
        Me.Controls.Add(Me.BtnExit)
        Me.Controls.Add(Me.BtnPrint)
        Me.Controls.Add(Me.BtnBack)
        Me.Controls.Add(Me.BtnForward)
        Me.Controls.Add(Me.internetExplorer)
        Me.DockPadding.Top = 35
        Me.ForeColor = System.Drawing.Color.Black
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(35, 0)
        Me.MaximumSize = New System.Drawing.Size(800, 1060)
        Me.MinimumSize = New System.Drawing.Size(800, 640)
        Me.Name = "Browser"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Browser"
        CType(Me.internetExplorer, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
