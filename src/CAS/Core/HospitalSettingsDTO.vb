Namespace CAS.Core

    ''' <summary>The installation's settings row.</summary>
    Public Class HospitalSettingsDTO
        ''' <summary>True where this hospital's blood bank serves other hospitals too.</summary>
        Public Property CentralHospital As Boolean
    End Class

End Namespace
