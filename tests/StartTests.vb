''' <summary>
''' Starts the built program under mono twice and expects the second copy to exit within twenty
''' seconds while the first keeps running; the Finally block kills any copy still alive.
''' </summary>
Public Class StartTests

    Private Shared Function StartProgram() As Process
        ' Quoting the assembly path keeps a path with spaces as one argument.
        Return Process.Start("mono", """" & GetType(乐听网络语音浏览器.Form1).Assembly.Location & """")
    End Function

    <Fact>
    Public Sub OneInstanceRunsUntilClosed()
        Dim first = StartProgram()
        Dim second As Process = Nothing
        Try
            Assert.False(first.WaitForExit(5000))
            second = StartProgram()
            Assert.True(second.WaitForExit(20000))
            Assert.False(first.HasExited)
        Finally
            For Each program In {first, second}
                If program IsNot Nothing AndAlso Not program.HasExited Then program.Kill()
            Next
        End Try
    End Sub
End Class
