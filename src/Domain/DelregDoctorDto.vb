Namespace Cylaza.Sysatro.CAS.Domain
    ''' <summary>A doctor ticked for a delivery.</summary>
    Public Class DelregDoctorDto
        Public Property Docode As String
    End Class
End Namespace
