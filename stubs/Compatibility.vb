' Stand-in for the VB6 compatibility library, which is not to be had here: only the member that
' _MainForm calls, VB6.GetPath.
Namespace Global.Microsoft.VisualBasic.Compatibility.VB6
    Public Module Support
        ''' <summary>
        ''' The program's folder, without a trailing separator.
        ''' </summary>
        Public Function GetPath() As String
            Return AppDomain.CurrentDomain.BaseDirectory.TrimEnd(IO.Path.DirectorySeparatorChar)
        End Function
    End Module
End Namespace
