Imports RenleTro.Logger

Public Class LoggerTests
    <Fact>
    Public Sub FileLoggerKeepsOnlyItsLevelUnlessUnconditional()
        Dim Name = IO.Path.GetTempFileName()
        AppLogger.Add(New FileLogger(LogLevel.Error, Name))
        AppLogger.LogMsg(LogLevel.DBG, "hidden {0}", 1)
        AppLogger.LogMsg(LogLevel.ERR, "shown {0}", 2)
        AppLogger.LogMsgUncond(LogLevel.DBG, "forced {0}", 3)
        Dim Text = IO.File.ReadAllText(Name)
        Assert.DoesNotContain("hidden 1", Text)
        Assert.Contains("shown 2", Text)
        Assert.Contains("forced 3", Text)
    End Sub
End Class
