<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SplashScreen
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SplashScreen))
        Me.Compliments = New System.Windows.Forms.Label()
        Me.BelveLix = New System.Windows.Forms.PictureBox()
        Me.Visit = New System.Windows.Forms.Label()
        Me.Products = New System.Windows.Forms.Label()
        Me.Version = New System.Windows.Forms.Label()
        Me.LoadingLabel = New System.Windows.Forms.Label()
        CType(Me.BelveLix, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Compliments
        '
        Me.Compliments.Location = New System.Drawing.Point(11, 12)
        Me.Compliments.Name = "Compliments"
        Me.Compliments.Size = New System.Drawing.Size(301, 13)
        Me.Compliments.TabIndex = 0
        Me.Compliments.Text = "Weather Ninja is brought to you by"
        Me.Compliments.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Compliments.Visible = False
        '
        'BelveLix
        '
        Me.BelveLix.Image = CType(resources.GetObject("BelveLix.Image"), System.Drawing.Image)
        Me.BelveLix.Location = New System.Drawing.Point(11, 31)
        Me.BelveLix.Name = "BelveLix"
        Me.BelveLix.Size = New System.Drawing.Size(301, 57)
        Me.BelveLix.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.BelveLix.TabIndex = 1
        Me.BelveLix.TabStop = False
        Me.BelveLix.Visible = False
        '
        'Visit
        '
        Me.Visit.Location = New System.Drawing.Point(11, 94)
        Me.Visit.Name = "Visit"
        Me.Visit.Size = New System.Drawing.Size(301, 13)
        Me.Visit.TabIndex = 2
        Me.Visit.Text = "Visit us at www.northwind-astro.example"
        Me.Visit.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Visit.Visible = False
        '
        'Products
        '
        Me.Products.Location = New System.Drawing.Point(11, 108)
        Me.Products.Name = "Products"
        Me.Products.Size = New System.Drawing.Size(301, 13)
        Me.Products.TabIndex = 3
        Me.Products.Text = "to learn more about our products."
        Me.Products.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Products.Visible = False
        '
        'Version
        '
        Me.Version.Location = New System.Drawing.Point(11, 130)
        Me.Version.Name = "Version"
        Me.Version.Size = New System.Drawing.Size(301, 13)
        Me.Version.TabIndex = 4
        Me.Version.Text = "Version 0.0"
        Me.Version.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LoadingLabel
        '
        Me.LoadingLabel.Location = New System.Drawing.Point(11, 148)
        Me.LoadingLabel.Name = "LoadingLabel"
        Me.LoadingLabel.Size = New System.Drawing.Size(301, 13)
        Me.LoadingLabel.TabIndex = 5
        Me.LoadingLabel.Text = "Loading....."
        Me.LoadingLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.LoadingLabel.Visible = False
        '
        'SplashScreen
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.GhostWhite
        Me.ClientSize = New System.Drawing.Size(323, 170)
        Me.Controls.Add(Me.LoadingLabel)
        Me.Controls.Add(Me.Version)
        Me.Controls.Add(Me.Products)
        Me.Controls.Add(Me.Visit)
        Me.Controls.Add(Me.BelveLix)
        Me.Controls.Add(Me.Compliments)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "SplashScreen"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Weather Ninja"
        Me.TopMost = True
        CType(Me.BelveLix, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Compliments As System.Windows.Forms.Label
    Friend WithEvents BelveLix As System.Windows.Forms.PictureBox
    Friend WithEvents Visit As System.Windows.Forms.Label
    Friend WithEvents Products As System.Windows.Forms.Label
    Friend WithEvents Version As System.Windows.Forms.Label
    Friend WithEvents LoadingLabel As System.Windows.Forms.Label

End Class
