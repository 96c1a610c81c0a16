' pelnodexRefInterface: what the host program hands the screens (its main window, its loggers)
' and the interfaces through which the screens call back into it.
Imports System.IO
Imports pelnodexRefInterface.Interfaces

Namespace pelnodexRefInterface

    Public Class Ref
        ''' <summary>The host's main window; set by the host before it opens a screen.</summary>
        Public Shared ChsMain As IChsMain
        ''' <summary>The error log; by default a file beside the program (Log\yyyyMMdd.log), the host may set its own.</summary>
        Public Shared PelnodexLogs As IPelnodexLogs = New FileLogs
    End Class

    ''' <summary>Writes each error with its stack to the day's log file in the Log folder beside the program.</summary>
    Public Class FileLogs
        Implements IPelnodexLogs

        Private Shared ReadOnly Gate As New Object

        Public Function LoggingErrorAsync(ex As Exception) As Task Implements IPelnodexLogs.LoggingErrorAsync
            Dim text = Format(Now, "yyyy-MM-dd HH:mm:ss") & " [" & Environment.MachineName & "] " & ex.ToString() & Environment.NewLine
            Return Task.Run(Sub()
                                Dim folder = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Log")
                                SyncLock Gate
                                    Directory.CreateDirectory(folder)
                                    File.AppendAllText(Path.Combine(folder, Format(Now, "yyyyMMdd") & ".log"), text)
                                End SyncLock
                            End Sub)
        End Function
    End Class

    Namespace Interfaces
        ''' <summary>What the screens call on the host's main window.</summary>
        Public Interface IChsMain
            ''' <summary>Reloads the host's list of reservations.</summary>
            Sub CallLoadReservation()
            ''' <summary>The host's store of 검진 (check-up) reservations.</summary>
            ReadOnly Property ExamYkRepository As IExamYkRepository
        End Interface

        Public Interface IExamYkRepository
            Function IsExist(ykAuto As Long, ymd As String) As Boolean
            Sub Delete(ykAuto As Long, ymd As String)
        End Interface

        Public Interface IPelnodexLogs
            Function LoggingErrorAsync(ex As Exception) As Task
        End Interface
    End Namespace

End Namespace
