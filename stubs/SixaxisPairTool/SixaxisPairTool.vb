' Stand-in for the Sixaxis Pair Tool, which pairs PS3 controllers over USB on Windows; it is not
' that tool. It shows that it was started, and with which arguments.
Module SixaxisPairTool

    Sub Main(args As String())
        Console.WriteLine("Sixaxis Pair Tool stand-in started with arguments: " & String.Join(" ", args))
    End Sub

End Module
