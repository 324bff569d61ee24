' Stand-in for SNS-HDR.exe, the outside HDR renderer, which can't be had here. It renders
' nothing: it appends the arguments it was given, as one line, to SNS-HDR.log in its working
' directory and exits 0.
Module Program
    Function Main(args As String()) As Integer
        System.IO.File.AppendAllText("SNS-HDR.log", String.Join(" ", args) & Environment.NewLine)
        Return 0
    End Function
End Module
