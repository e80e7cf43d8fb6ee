' Stand-in for the Flash player control (AxShockwaveFlashObjects.AxShockwaveFlash), which needs
' Windows and its ActiveX host: a plain control that shows the movie address it was given.
Namespace AxShockwaveFlashObjects
    Public Class AxShockwaveFlash
        Inherits System.Windows.Forms.Label

        Public Movie As String

        Public Sub LoadMovie(ByVal layer As Integer, ByVal url As String)
            Movie = url
            Text = url
        End Sub
    End Class
End Namespace
