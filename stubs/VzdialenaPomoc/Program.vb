' Stand-in for the remote-support program: it records each start in spustenia.log beside itself and ends.
Module Program
    Sub Main(ByVal args As String())
        Dim lLog As String = System.IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "spustenia.log")
        System.IO.File.AppendAllText(lLog, String.Format("{0:s} {1}{2}", DateTime.Now, String.Join(" ", args), Environment.NewLine))
    End Sub
End Module
