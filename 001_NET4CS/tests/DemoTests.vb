Imports System.IO
Imports System.Threading
Imports NET4_CS
Imports Xunit

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Every test here swaps the process-wide Console or working directory, which is why the assembly
''' turns off xUnit's parallel test runs.
''' </summary>
Public Class DemoTests
    ''' <summary>Runs a demo with the given console input and returns what it wrote.</summary>
    Friend Shared Function RunConsole(ByVal demo As Action, Optional ByVal input As String = vbLf & vbLf) As String
        ' The original streams are kept so the Finally block can restore them even when the demo
        ' throws. Without this, later tests would write into this StringWriter. The default input
        ' of two line feeds answers up to two ReadLine calls.
        Dim oldOut = Console.Out, oldIn = Console.In
        Dim output As New StringWriter()
        Console.SetOut(output)
        Console.SetIn(New StringReader(input))
        Try
            demo()
        Finally
            Console.SetOut(oldOut)
            Console.SetIn(oldIn)
        End Try
        Return output.ToString()
    End Function

    ''' <summary>
    ''' Splitting on LF and CR separately and dropping empty entries treats CRLF as one break, so
    ''' "a" CRLF "b" gives {"a", "b"}. Blank lines disappear as well.
    ''' </summary>
    Private Shared Function Lines(ByVal text As String) As String()
        Return text.Split({vbLf, vbCr}, StringSplitOptions.RemoveEmptyEntries)
    End Function

    <Fact>
    Public Sub MainAppendsToFiveFilesEachRun()
        Dim oldDir = Environment.CurrentDirectory
        ' The working directory becomes a fresh random temp folder, so File0.txt to File4.txt do
        ' not exist before the first run.
        Dim dir = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())).FullName
        Environment.CurrentDirectory = dir
        Try
            ' A second run shows that Main appends rather than overwrites: run 1 expects "1
            ' Zeilen" and one line per file, and run 2 expects "2 Zeilen" and two lines.
            For run = 1 To 2
                Dim out = Lines(RunConsole(Sub() Program.Main(New String() {})))
                Assert.Equal("------------ Start", out(0))
                For n = 0 To 4
                    Assert.Equal("File" & n & ".txt: " & run & " Zeilen", out(n + 1))
                    Assert.Equal(run, File.ReadAllLines("File" & n & ".txt").Length)
                Next
                Assert.StartsWith("Dauer: ", out(6))
                Assert.Equal("------------ Ende", out(7))
            Next
        Finally
            ' The old directory is restored before the delete, so the temp folder is no longer the
            ' working directory when it is removed recursively.
            Environment.CurrentDirectory = oldDir
            Directory.Delete(dir, True)
        End Try
    End Sub

    <Fact>
    Public Sub CollectionVarianzCountsTheStrings()
        Assert.Equal("Anzahl: 3", RunConsole(AddressOf CollectionVarianzDemo.Run).Trim())
    End Sub

    <Fact>
    Public Sub DelegateDemoReportsEachChange()
        Dim out = Lines(RunConsole(AddressOf DelegateDemo.Run))
        ' The expected sequence is exact, including both Add/"Neue: 1" pairs and the final
        ' Remove/"Alte: 1".
        Assert.Equal({"ObservableCollection: Create...", "ObservableCollection: Add...", "Add", "Neue: 1", "Add", "Neue: 1", "Remove", "Alte: 1"}, out)
    End Sub

    <Fact>
    Public Sub DynamicDemoBindsMembersPerType()
        Dim out = Lines(RunConsole(AddressOf DynamicDemo.run))
        Assert.Equal({"Meier aus Zürich", "  Kunde mit Umsatz: 10000", "Müller aus Berlin", "  Kunde mit Umsatz: 20000", "Schulze aus Hamburg", "  Lieferant mit Produkten: Software Hardware"}, out)
    End Sub

    <Fact>
    Public Sub LazyDemoConstructsAfterTheWait()
        Dim out = RunConsole(AddressOf LazyDemo.Run)
        ' The output is passed as the failure message. The order check requires the constructor
        ' line to come after the wait ends.
        Assert.True(out.IndexOf("Ende des Wartens") < out.IndexOf("GroesseKlasse: ctor"), out)
    End Sub

    <Fact>
    Public Sub PLINQAndLINQRunTheQuery()
        Dim old = PLINQDemo.AnzZahlen
        ' AnzZahlen is shared state, so the smaller count is put back in Finally for any later
        ' test.
        PLINQDemo.AnzZahlen = 20000
        Try
            Assert.StartsWith("PLINQ  = ", RunConsole(AddressOf PLINQDemo.PLINQRun))
            Assert.StartsWith("LINQ  = ", RunConsole(AddressOf PLINQDemo.LINQRun))
        Finally
            PLINQDemo.AnzZahlen = old
        End Try
    End Sub

    Private Shared Function Numbers(ByVal text As String) As Integer()
        ' Each line is reduced to the integer after its last space, so "x 7" gives 7, and the
        ' result is sorted. This makes the order of parallel output irrelevant.
        Return Lines(text).Select(Function(l) CInt(l.Substring(l.LastIndexOf(" ") + 1))).OrderBy(Function(i) i).ToArray()
    End Function

    <Fact>
    Public Sub TPLPrintsEachNumberOnce()
        ' After sorting, a missing or duplicated number breaks equality with 1..9 for RunFor and
        ' 1..10 for RunForEach.
        Assert.Equal(Enumerable.Range(1, 9), Numbers(RunConsole(AddressOf TPLDemo.RunFor)))
        Assert.Equal(Enumerable.Range(1, 10), Numbers(RunConsole(AddressOf TPLDemo.RunForEach)))
    End Sub

    <Fact>
    Public Sub TPLInvokeRunsAllWorkers()
        Dim out = Lines(RunConsole(AddressOf TPLDemo.RunInvoke))
        For Each w In {"W1:", "W2:", "W3:"}
            ' Each worker prefix must appear on exactly ten lines.
            Assert.Equal(10, out.Count(Function(l) l.StartsWith(w)))
        Next
    End Sub

    <Fact>
    Public Sub TPLFactoryReturnsTheResult()
        Assert.EndsWith("Result: 10", RunConsole(AddressOf TPLDemo.RunFactory).Trim())
    End Sub

    <Fact>
    Public Sub Worker5StopsOnCancellation()
        Dim cts As New CancellationTokenSource()
        RunConsole(Sub()
                       ' The calls run inside RunConsole so Worker5's console output is captured.
                       ' It returns 9 with a live token and 0 once the token is cancelled.
                       Assert.Equal(9, TPLDemo.Worker5(cts.Token))
                       cts.Cancel()
                       Assert.Equal(0, TPLDemo.Worker5(cts.Token))
                   End Sub)
    End Sub

    <Fact>
    Public Sub PersonCreateKeepsTheValues()
        Dim p = NET4_GL.Person.Create("Meier", "Zürich", 2)
        ' Nummer is compared as a string so all three fields fit in one array.
        Assert.Equal({"Meier", "Zürich", "2"}, {p.Name, p.Ort, p.Nummer.ToString()})
    End Sub
End Class
