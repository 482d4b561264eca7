Imports System.Collections.Concurrent
Imports System.Runtime.ExceptionServices
Imports System.Threading

''' <summary>
''' Runs each test body on one long-lived UI thread, as each program runs its forms: the default
''' form instances, My.Application and My.Settings' exit handler belong to the thread that made them.
''' The windows a body leaves open are closed after it.
''' </summary>
Public Module Ui
    Private ReadOnly Work As New BlockingCollection(Of Action)
    Private ReadOnly Worker As Thread = StartWorker()

    Private Function StartWorker() As Thread
        Dim t As New Thread(Sub()
                                For Each a As Action In Work.GetConsumingEnumerable()
                                    a()
                                Next
                            End Sub)
        t.SetApartmentState(ApartmentState.STA)
        t.IsBackground = True
        t.Start()
        Return t
    End Function

    Public Sub Run(ByVal body As Action)
        Dim failure As Exception = Nothing
        Using done As New ManualResetEventSlim
            Work.Add(Sub()
                         Try
                             body()
                         Catch ex As Exception
                             failure = ex
                         Finally
                             For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
                                 f.Close()
                             Next
                             done.Set()
                         End Try
                     End Sub)
            done.Wait()
        End Using
        If failure IsNot Nothing Then ExceptionDispatchInfo.Capture(failure).Throw()
    End Sub

    ''' <summary>
    ''' Lets the message loop run for a while, so that shown forms load and paint.
    ''' </summary>
    Public Sub Pump(Optional ByVal ms As Integer = 200)
        Dim stopAt As Date = Date.Now.AddMilliseconds(ms)
        While Date.Now < stopAt
            Application.DoEvents()
            Thread.Sleep(10)
        End While
    End Sub

    ''' <summary>
    ''' Runs the action once from the message loop, a moment after the call.
    ''' </summary>
    Public Sub Later(ByVal action As Action)
        Dim t As New System.Windows.Forms.Timer With {.Interval = 500}
        AddHandler t.Tick, Sub()
                               t.Dispose()
                               action()
                           End Sub
        t.Start()
    End Sub

    ''' <summary>
    ''' Clicks a button that opens a file dialog, and answers the dialog as a user would: types the
    ''' path into it and presses Enter, with xdotool.
    ''' </summary>
    Public Sub OpenWith(ByVal button As Button, ByVal path As String)
        Later(Sub()
                  Xdotool("type --delay 10 """ & path & """")
                  Xdotool("key Return")
              End Sub)
        button.PerformClick()
    End Sub

    Private Sub Xdotool(ByVal args As String)
        Process.Start("xdotool", args).WaitForExit()
    End Sub
End Module
