''' <summary>
''' Shown by Main while it starts; the controls and their texts are set in InitializeComponent.
''' </summary>
Public Class SplashScreen

    ''' <summary>
    ''' Main calls Refresh before its message loop runs. Handling the window events already queued
    ''' first lets the splash appear and paint before Main's pause.
    ''' </summary>
    Public Overrides Sub Refresh()
        Application.DoEvents()
        MyBase.Refresh()
    End Sub

End Class
