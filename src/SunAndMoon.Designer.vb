<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SunAndMoon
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SunAndMoon))
        Me.SunMoon = New System.Windows.Forms.PictureBox()
        CType(Me.SunMoon, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'SunMoon
        '
        Me.SunMoon.Location = New System.Drawing.Point(0, 0)
        Me.SunMoon.Name = "SunMoon"
        Me.SunMoon.Size = New System.Drawing.Size(256, 150)
        Me.SunMoon.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.SunMoon.TabIndex = 0
        Me.SunMoon.TabStop = False
        '
        'SunAndMoon
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(256, 150)
        Me.ControlBox = False
        Me.Controls.Add(Me.SunMoon)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "SunAndMoon"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Sun and Moon"
        CType(Me.SunMoon, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents SunMoon As System.Windows.Forms.PictureBox

End Class
