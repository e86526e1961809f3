Imports System.IO

Namespace Logger

    ''' <summary>
    ''' Severity of a log message, lowest number most severe. The parts spell the same levels
    ''' several ways; each spelling is one of these levels.
    ''' </summary>
    Public Enum LogLevel
        Critical = 0
        FTL = Critical
        [Exception] = 1
        [Error] = 2
        ERR = [Error]
        Errors = [Error]
        Warning = 3
        WRN = Warning
        WARN = Warning
        Warnings = Warning
        Info = 4
        Debug = 5
        DBG = Debug
        DebugInfo = Debug
        DEBUG1 = Debug
        Verbose = 6
    End Enum

    ''' <summary>
    ''' A destination for log lines; it writes the lines at or above its own level.
    ''' </summary>
    Public MustInherit Class LogWriter
        Public Property Level As LogLevel

        Protected Sub New(ByVal Level As LogLevel)
            Me.Level = Level
        End Sub

        Public MustOverride Sub Write(ByVal Line As String)
    End Class

    ''' <summary>
    ''' Appends log lines to a daily file under the common data folder of the running program.
    ''' </summary>
    Public Class FileLogger
        Inherits LogWriter

        Private ReadOnly mLock As New Object

        Public ReadOnly Property FileName As String

        Public Sub New(ByVal Level As LogLevel)
            Me.New(Level, Nothing)
        End Sub

        Public Sub New(ByVal Level As LogLevel, ByVal FileName As String)
            MyBase.New(Level)
            If String.IsNullOrEmpty(FileName) Then
                Dim Name As String = If(Reflection.Assembly.GetEntryAssembly()?.GetName().Name, "RenleTro")
                Dim Folder As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData), "RenleTro", Name, "Logs")
                FileName = Path.Combine(Folder, String.Format("{0}_{1:yyyyMMdd}.log", Name, Date.Now))
            End If
            Me.FileName = FileName
        End Sub

        Public Overrides Sub Write(ByVal Line As String)
            SyncLock mLock
                Directory.CreateDirectory(Path.GetDirectoryName(FileName))
                File.AppendAllText(FileName, Line & Environment.NewLine)
            End SyncLock
        End Sub
    End Class

    ''' <summary>
    ''' The program-wide log: every part logs through these shared members, and each added
    ''' writer receives the lines that pass its level.
    ''' </summary>
    Public Class AppLogger
        Private Shared ReadOnly mWriters As New List(Of LogWriter)

        Public Shared Sub Add(ByVal Writer As LogWriter)
            SyncLock mWriters
                mWriters.Add(Writer)
            End SyncLock
        End Sub

        ''' <summary>Logs the message to each writer whose level lets it through.</summary>
        Public Shared Sub LogMsg(ByVal Level As LogLevel, ByVal Format As String, ByVal ParamArray Args() As Object)
            Write(Level, False, Format, Args)
        End Sub

        ''' <summary>Logs the message to every writer, whatever its level.</summary>
        Public Shared Sub LogMsgUncond(ByVal Level As LogLevel, ByVal Format As String, ByVal ParamArray Args() As Object)
            Write(Level, True, Format, Args)
        End Sub

        Private Shared Sub Write(ByVal Level As LogLevel, ByVal Unconditional As Boolean, ByVal Format As String, ByVal Args() As Object)
            Dim Text As String = If(Args Is Nothing OrElse Args.Length = 0, Format, String.Format(Format, Args))
            Dim Line As String = String.Format("{0:yyyy-MM-dd HH:mm:ss.fff} [{1}] {2}: {3}", Date.Now, System.Threading.Thread.CurrentThread.ManagedThreadId, Level, Text)
            Diagnostics.Trace.WriteLine(Line)
            SyncLock mWriters
                For Each Writer In mWriters
                    If Unconditional OrElse Level <= Writer.Level Then
                        Try
                            Writer.Write(Line)
                        Catch
                            ' A log that cannot be written must not stop the caller.
                        End Try
                    End If
                Next
            End SyncLock
        End Sub
    End Class

End Namespace
