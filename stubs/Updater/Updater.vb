' Stand-in for the updater program that the rank tracker starts as updater.exe beside itself when a
' newer version is announced. The real updater is a separate program that this project does not
' hold; this one only records the argument it was started with in updater.log beside itself.
Imports System.IO

Module Updater
    Sub Main(ByVal args As String())
        File.WriteAllText(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "updater.log"), String.Join(" ", args))
    End Sub
End Module
