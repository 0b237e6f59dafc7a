Namespace Cylaza.Sysatro.CAS.Core
    ''' <summary>IV particulate data of the back end. The Delivery Entry page only creates it.</summary>
    Public Class IvParticulateBLL
    End Class
End Namespace
