' Demonstrates Task Parallel Library patterns by printing console lines tagged with the managed
' thread id. Each Run method stands alone: some hand fixed work to Parallel loops or Invoke,
' others start a task via Task.Factory and poll it, one cancelling it cooperatively through the
' shared token source.
Imports System.Console
Imports System.Threading

Namespace NET4_CS
Friend Delegate Sub Action(Of In T)(ByVal obj As T)
Friend Class TPLDemo
    Private Shared cts As CancellationTokenSource

    Public Shared Sub RunFor()
        ' Write Numbers in parallel
        Parallel.For(1, 10, Sub(i) WriteLine($"{Thread.CurrentThread.ManagedThreadId}: {i}"))
    End Sub

    Public Shared Sub RunForEach()
        Dim numbers = New List(Of Integer)() From {1, 2, 3, 4, 5, 6, 7, 8, 9, 10}
        Parallel.ForEach(numbers, Sub(z) WriteLine($"{Thread.CurrentThread.ManagedThreadId}: {z}"))
    End Sub

    Public Shared Sub RunInvoke()
        Dim workers As System.Action() = {AddressOf Worker1, AddressOf Worker2, AddressOf Worker3}
        Parallel.Invoke(workers)
    End Sub

    Public Shared Sub RunFactory()
        Dim task = Tasks.Task(Of Integer).Factory.StartNew(AddressOf Worker4)
        ' Busy-waits rather than blocking, so dots are printed until Worker4 finishes and Result
        ' then returns at once.
        While Not task.IsCompleted
            Write(".")
        End While
        WriteLine("Result: " & task.Result)
    End Sub

    Public Shared Function Worker4() As Integer
        For i = 0 To 9
            WriteLine($"W1: {Thread.CurrentThread.ManagedThreadId}: {i}")
        Next
        Return 10
    End Function

    Public Shared Sub RunFactoryCancel()
        cts = New CancellationTokenSource()
        Dim i As Integer
        Dim task = Tasks.Task(Of Integer).Factory.StartNew(Function() Worker5(cts.Token))
        i = 0
        While Not task.IsCompleted
            i += 1 : Write(".")
            Thread.Sleep(2)
            ' After about 31 polls, each sleeping at least 2 ms, cancellation is requested; Cancel
            ' runs again on each later pass until the task ends.
            If i > 30 Then cts.Cancel()
        End While
        ' Worker5 returns 0 on cancellation, so the task completes normally, not as canceled.
        If task.Result = 0 Then
            WriteLine("Thread wurde abgebrochen!")
        Else
            WriteLine($"Ergebnis: {task.Result}")
        End If
    End Sub

    Public Shared Function Worker5(ByVal ct As CancellationToken) As Integer
        Dim result = 0
        Dim u = 0
        Do
            ' Without cancellation the loop runs u from 0 to 9 and returns 9, taking at least 100
            ' ms.
            result = u
            WriteLine("Worker5 in Thread " & Thread.CurrentThread.ManagedThreadId & ": " & u & ". Schritt!")
            Thread.Sleep(10)
            If ct.IsCancellationRequested Then
                WriteLine("Worker5 in Thread " & Thread.CurrentThread.ManagedThreadId & ": Abruch!")
                Return 0
            End If
            u = u + 1
        Loop While u < 10
        Return result
    End Function

    Public Shared Sub Worker1()
        For i = 0 To 9
            WriteLine($"W1: {Thread.CurrentThread.ManagedThreadId}: {i}")
        Next
    End Sub

    Public Shared Sub Worker2()
        For i = 0 To 9
            WriteLine($"W2: {Thread.CurrentThread.ManagedThreadId}: {i}")
        Next
    End Sub

    Public Shared Sub Worker3()
        For i = 0 To 9
            WriteLine($"W3: {Thread.CurrentThread.ManagedThreadId}: {i}")
        Next
    End Sub

    Public Shared Sub LockDemo()
        Dim rw = New ReaderWriterLockSlim()
        rw.EnterReadLock()
        rw.ExitReadLock()
    End Sub
End Class
End Namespace
