Namespace Cylaza.Sysatro.CAS.Core
    ''' <summary>Doctor data of the back end. The Delivery Entry page only creates it.</summary>
    Public Class DoctorBLL
    End Class
End Namespace
