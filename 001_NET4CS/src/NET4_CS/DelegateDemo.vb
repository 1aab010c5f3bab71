' Filters a list of integers with a lambda, copies the result into an ObservableCollection and
' subscribes two handlers to CollectionChanged. Each Add or Remove then runs both handlers in
' subscription order, printing the action and the counts of added or removed items.
Imports System.Collections.ObjectModel
Namespace NET4_CS
Friend Class DelegateDemo


    Public Shared Sub Run()
        'Demo für Funktionen und Sequenziellen Aufrufe
        Dim data As New List(Of Integer)
        data.Add(1)
        data.Add(2)
        data.Add(6)
        data.Add(8)

        data.Add(4)
        data.Add(6)
        data.Add(8)
        data.Add(1)
        data.Add(2)
        data.Add(5)
        data.Add(8)
        data.Add(4)
        data.Add(3)

        data.Add(6)
        data.Add(2)

        Dim data2(3, 1) As Integer
        data2(0, 0) = 1
        data2(0, 1) = 2
        data2(1, 0) = 6
        data2(1, 1) = 9
        data2(2, 0) = 4
        data2(2, 1) = 3
        data2(3, 0) = 7
        data2(3, 1) = 2


        ' All fifteen values are below 10, so every item passes; the deferred query is enumerated
        ' when the collection copies it.
        Dim results As IEnumerable(Of Integer) _
            = data.Where(Function(x As Integer) x < 10)

        Console.WriteLine("ObservableCollection: Create...")
        ' Handlers are attached after construction, so the fifteen copied items raise no events.
        Dim obs As New ObservableCollection(Of Integer)(results)
        AddHandler obs.CollectionChanged, AddressOf PrintAction
        AddHandler obs.CollectionChanged, AddressOf PrintCount
        Console.WriteLine("ObservableCollection: Add...")
        obs.Add(100)
        obs.Add(1)
        ' Remove raises one event with a single old item, so PrintCount prints only the Alte line.
        obs.Remove(100)

        Console.ReadLine()

    End Sub

    Private Shared Sub PrintAction(ByVal o As Object, ByVal e As System.Collections.Specialized.NotifyCollectionChangedEventArgs)
        Console.WriteLine(e.Action.ToString())
    End Sub

    Private Shared Sub PrintCount(ByVal o As Object, ByVal e As System.Collections.Specialized.NotifyCollectionChangedEventArgs)
        If e.NewItems IsNot Nothing Then
            Console.WriteLine("Neue: " & e.NewItems.Count)
        End If
        If e.OldItems IsNot Nothing Then
            Console.WriteLine("Alte: " & e.OldItems.Count)
        End If
    End Sub
End Class
End Namespace
