''' <summary>
''' A Label for long texts that wrap. The code gives it AutoSize and a MaximumSize of (width, 0), so that it
''' wraps at that width and grows to the wrapped text. Mono's AutoSize asks GetPreferredSize without that
''' width, which gives the height of one unwrapped line; this label hands its MaximumSize width on.
''' </summary>
Public Class wraplabel
    Inherits Label

    Public Overrides Function GetPreferredSize(ByVal proposedSize As Size) As Size
        If MaximumSize.Width > 0 Then proposedSize = New Size(MaximumSize.Width, 0)
        Return MyBase.GetPreferredSize(proposedSize)
    End Function
End Class
