' Stand-in for System.Diagnostics.Process.Start(String), the one member dykzq's web links call.
' Mono 6.8 here raises "Cannot find the specified file" for every web address or document that
' Process.Start hands to shell execute, without running the desktop's opener. This hands the
' address to the desktop's opener, xdg-open, as Windows hands it to the browser. It is compiled
' into the program, where it takes precedence over System's Process.
Namespace Global.System.Diagnostics

    Public Class Process

        Public Shared Sub Start(ByVal fileName As String)
            Shell("xdg-open " & fileName)
        End Sub

    End Class

End Namespace
