Namespace Cylaza.Sysatro.CAS.Core
    ''' <summary>
    ''' Declares an empty public class in the Core namespace.
    ''' </summary>
    Public Class PortalUserDto
    End Class
End Namespace
