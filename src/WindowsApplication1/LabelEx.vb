Namespace WindowsApplication1
''' <summary>
''' A label that shows one detail of the video as its caption followed by the value.
''' </summary>
Public Class LabelEx
    Inherits Label

    Public Sub SetInfo(ByVal Caption As String, ByVal Value As String)
        Me.Text = Caption & Value
    End Sub
End Class
End Namespace
