''' <summary>
''' Plain public-field holder; the strings start as Nothing and the integers as zero.
''' </summary>
Public Class Settings

    Public DstFolder As String
    Public IntervalTime As Integer
    Public ClassNum As Integer
    Public NoMember As String


End Class
