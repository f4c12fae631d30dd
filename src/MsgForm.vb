''' <summary>
''' Empty form class that adds no members or event handlers.
''' </summary>
Public Class MsgForm

End Class
