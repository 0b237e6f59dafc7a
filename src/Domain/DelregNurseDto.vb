Namespace Cylaza.Sysatro.CAS.Domain
    ''' <summary>A nurse ticked for a delivery.</summary>
    Public Class DelregNurseDto
        Public Property NR_SLNO As String
    End Class
End Namespace
