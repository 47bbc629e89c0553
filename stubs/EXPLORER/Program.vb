''' <summary>
''' Stand-in for Windows Explorer, the host program that opens an address in the external
''' browser. It shows the address it was given and appends it to explorer.log beside itself.
''' </summary>
Module Program

    Sub Main(ByVal args() As String)
        Dim address As String = String.Join(" ", args)
        Console.WriteLine("EXPLORER: " & address)
        IO.File.AppendAllText(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "explorer.log"), address & Environment.NewLine)
    End Sub

End Module
