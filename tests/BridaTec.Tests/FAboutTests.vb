Imports System.Runtime.InteropServices

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Checks that FAbout's version and build labels match this assembly's version and the process's
''' bitness.
''' </summary>
Public Class FAboutTests
    <Fact>
    Public Sub LoadShowsVersionBuildAndProcessBits()
        Using About As New FAbout
            About.Show()
            Dim Info As Version = GetType(FAbout).Assembly.GetName().Version
            ' A pointer is 8 bytes only in a 64-bit process, so this picks "(64 Bit)" there and
            ' "(32 Bit)" otherwise.
            Dim Bits As String = If(Marshal.SizeOf(GetType(IntPtr)) = 8, "(64 Bit)", "(32 Bit)")
            Assert.Equal("Version " & Info.ToString(2) & " " & Bits, About.LblVersion.Text)
            Assert.Equal("Build " & Info.Build, About.LblBuild.Text)
            About.Close()
        End Using
    End Sub
End Class
