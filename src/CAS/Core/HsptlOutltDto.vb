Namespace CAS.Core

    ''' <summary>One hospital and the blood bank outlet (bill counter) that serves it.</summary>
    Public Class HsptlOutltDto
        Public Property MHCODE As String
        Public Property OUCODE As String
    End Class

End Namespace
