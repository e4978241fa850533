<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Main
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Main))
        Me.SkyClk = New System.Windows.Forms.PictureBox()
        Me.IRToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Lightning = New System.Windows.Forms.PictureBox()
        Me.SatMap = New System.Windows.Forms.PictureBox()
        Me.JetStream = New System.Windows.Forms.PictureBox()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.SunMoonToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ForecastToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CustomizeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BelveLixToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AboutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        CType(Me.SkyClk, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Lightning, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SatMap, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.JetStream, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'SkyClk
        '
        Me.SkyClk.Location = New System.Drawing.Point(12, 40)
        Me.SkyClk.Name = "SkyClk"
        Me.SkyClk.Size = New System.Drawing.Size(561, 212)
        Me.SkyClk.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.SkyClk.TabIndex = 7
        Me.SkyClk.TabStop = False
        '
        'IRToolStripMenuItem
        '
        Me.IRToolStripMenuItem.Name = "IRToolStripMenuItem"
        Me.IRToolStripMenuItem.Size = New System.Drawing.Size(53, 20)
        Me.IRToolStripMenuItem.Text = "Visible"
        Me.IRToolStripMenuItem.ToolTipText = "Alternate IR/Visible satellite images"
        '
        'Lightning
        '
        Me.Lightning.Location = New System.Drawing.Point(579, 375)
        Me.Lightning.Name = "Lightning"
        Me.Lightning.Size = New System.Drawing.Size(439, 329)
        Me.Lightning.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Lightning.TabIndex = 11
        Me.Lightning.TabStop = False
        '
        'SatMap
        '
        Me.SatMap.Location = New System.Drawing.Point(12, 255)
        Me.SatMap.Name = "SatMap"
        Me.SatMap.Size = New System.Drawing.Size(561, 449)
        Me.SatMap.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.SatMap.TabIndex = 8
        Me.SatMap.TabStop = False
        '
        'JetStream
        '
        Me.JetStream.Location = New System.Drawing.Point(579, 40)
        Me.JetStream.Name = "JetStream"
        Me.JetStream.Size = New System.Drawing.Size(439, 329)
        Me.JetStream.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.JetStream.TabIndex = 9
        Me.JetStream.TabStop = False
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.MenuStrip1.Dock = System.Windows.Forms.DockStyle.None
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.IRToolStripMenuItem, Me.SunMoonToolStripMenuItem, Me.ForecastToolStripMenuItem, Me.CustomizeToolStripMenuItem, Me.BelveLixToolStripMenuItem, Me.AboutToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(645, 9)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.MenuStrip1.Size = New System.Drawing.Size(392, 24)
        Me.MenuStrip1.TabIndex = 10
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'SunMoonToolStripMenuItem
        '
        Me.SunMoonToolStripMenuItem.Name = "SunMoonToolStripMenuItem"
        Me.SunMoonToolStripMenuItem.Size = New System.Drawing.Size(71, 20)
        Me.SunMoonToolStripMenuItem.Text = "SunMoon"
        Me.SunMoonToolStripMenuItem.ToolTipText = "Show Sun/Moon info"
        '
        'ForecastToolStripMenuItem
        '
        Me.ForecastToolStripMenuItem.Name = "ForecastToolStripMenuItem"
        Me.ForecastToolStripMenuItem.Size = New System.Drawing.Size(63, 20)
        Me.ForecastToolStripMenuItem.Text = "Forecast"
        Me.ForecastToolStripMenuItem.ToolTipText = "Show weather forecast"
        '
        'CustomizeToolStripMenuItem
        '
        Me.CustomizeToolStripMenuItem.Name = "CustomizeToolStripMenuItem"
        Me.CustomizeToolStripMenuItem.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.CustomizeToolStripMenuItem.Size = New System.Drawing.Size(75, 20)
        Me.CustomizeToolStripMenuItem.Text = "Customize"
        Me.CustomizeToolStripMenuItem.ToolTipText = "Set your location"
        '
        'BelveLixToolStripMenuItem
        '
        Me.BelveLixToolStripMenuItem.Name = "BelveLixToolStripMenuItem"
        Me.BelveLixToolStripMenuItem.Size = New System.Drawing.Size(70, 20)
        Me.BelveLixToolStripMenuItem.Text = "BelveLix"
        '
        'AboutToolStripMenuItem
        '
        Me.AboutToolStripMenuItem.Name = "AboutToolStripMenuItem"
        Me.AboutToolStripMenuItem.Size = New System.Drawing.Size(52, 20)
        Me.AboutToolStripMenuItem.Text = "About"
        Me.AboutToolStripMenuItem.ToolTipText = "Version info"
        '
        'Main
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.CornflowerBlue
        Me.ClientSize = New System.Drawing.Size(1030, 716)
        Me.Controls.Add(Me.SkyClk)
        Me.Controls.Add(Me.Lightning)
        Me.Controls.Add(Me.SatMap)
        Me.Controls.Add(Me.JetStream)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(1046, 754)
        Me.MinimumSize = New System.Drawing.Size(1046, 754)
        Me.Name = "Main"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Main"
        CType(Me.SkyClk, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Lightning, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SatMap, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.JetStream, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents SkyClk As System.Windows.Forms.PictureBox
    Friend WithEvents IRToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Protected Friend WithEvents Lightning As System.Windows.Forms.PictureBox
    Friend WithEvents SatMap As System.Windows.Forms.PictureBox
    Friend WithEvents JetStream As System.Windows.Forms.PictureBox
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents SunMoonToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ForecastToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CustomizeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AboutToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BelveLixToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

End Class
