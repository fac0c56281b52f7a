Imports System.Reflection
Imports System.Threading

' The forms are driven one test at a time, on the thread that makes them.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Answers every message box that opens while it lives, and keeps their texts, so that a MsgBox
''' never hangs a test. The modal loop of the box runs its timer.
''' </summary>
Friend Class MsgBoxes
    Implements IDisposable

    Public ReadOnly Texts As New List(Of String)
    Private ReadOnly answer As DialogResult
    Private WithEvents answerTimer As New System.Windows.Forms.Timer With {.Interval = 50}

    Public Sub New(Optional answer As DialogResult = DialogResult.OK)
        Me.answer = answer
        answerTimer.Start()
    End Sub

    Private Sub AnswerTimer_Tick(sender As Object, e As EventArgs) Handles answerTimer.Tick
        For Each box As Form In Application.OpenForms.Cast(Of Form)().ToList()
            ' Mono's message box keeps its text in this field.
            Dim text As FieldInfo = box.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
            If text IsNot Nothing AndAlso box.DialogResult = DialogResult.None Then
                Texts.Add(CStr(text.GetValue(box)))
                box.DialogResult = answer
            End If
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        answerTimer.Dispose()
    End Sub
End Class

Friend Module Forms

    ''' <summary>Runs the form's events until the condition holds or the seconds have passed.</summary>
    Public Function PumpUntil(condition As Func(Of Boolean), seconds As Integer) As Boolean
        Dim deadline As Date = Date.Now.AddSeconds(seconds)
        Do Until condition() OrElse Date.Now > deadline
            Application.DoEvents()
            Thread.Sleep(20)
        Loop
        Return condition()
    End Function

    ''' <summary>
    ''' Mono's Application.Exit leaves a quit for the thread's next message loop, which would end a
    ''' later message box at once: a short loop takes it.
    ''' </summary>
    Public Sub TakeQuit()
        Using context As New ApplicationContext(), ender As New System.Windows.Forms.Timer With {.Interval = 100}
            AddHandler ender.Tick, Sub() context.ExitThread()
            ender.Start()
            Application.Run(context)
        End Using
    End Sub

    ''' <summary>
    ''' The processes whose command line names the file, as Mono starts a .NET exe, with either
    ''' separator.
    ''' </summary>
    Public Function Running(file As String) As List(Of Process)
        Return Process.GetProcesses().Where(Function(p) CommandLine(p).Replace("\", "/").Contains(file.Replace("\", "/"))).ToList()
    End Function

    Private Function CommandLine(p As Process) As String
        Try
            Return IO.File.ReadAllText("/proc/" & p.Id & "/cmdline").Replace(vbNullChar, " ")
        Catch ex As IOException
            Return ""
        End Try
    End Function

    Public Sub KillAll(processes As IEnumerable(Of Process))
        For Each p As Process In processes
            If Not p.HasExited Then p.Kill()
            p.WaitForExit()
        Next
    End Sub

End Module
