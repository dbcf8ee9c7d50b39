''' <summary>
''' Plain holder of three public strings, each Nothing until assigned, with no checks.
''' </summary>
Public Class PCName

    Public SourcePC As String
    Public DstFolder As String
    Public DstPC As String

End Class
