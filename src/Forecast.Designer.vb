<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Forecast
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Forecast))
        Me.WebForeCast = New System.Windows.Forms.WebBrowser
        Me.SuspendLayout()
        '
        'WebForeCast
        '
        Me.WebForeCast.Location = New System.Drawing.Point(0, 0)
        Me.WebForeCast.MaximumSize = New System.Drawing.Size(1020, 1000)
        Me.WebForeCast.Name = "WebForeCast"
        Me.WebForeCast.ScriptErrorsSuppressed = True
        Me.WebForeCast.Size = New System.Drawing.Size(1020, 670)
        Me.WebForeCast.TabIndex = 11
        '
        'Forecast
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.ClientSize = New System.Drawing.Size(1024, 657)
        Me.ControlBox = False
        Me.Controls.Add(Me.WebForeCast)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(270, 188)
        Me.Name = "Forecast"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Forecast"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents WebForeCast As System.Windows.Forms.WebBrowser

End Class
