Namespace Cylaza.Sysatro.CAS.Domain
    ''' <summary>One row of LABPORTALUSER, as the admin page saves it.</summary>
    Public Class LabPortalUserDto
        Public Property LPN_SLNO As Double
        Public Property LPC_Name As String
        Public Property LPC_password As String
        Public Property LPC_Mobile As String
        Public Property LPC_Email As String
        Public Property LPC_DisplayName As String
        Public Property LPC_UserType As String
        Public Property LPN_Active As Integer
        Public Property US_CODE As String
        Public Property RH_CODE As String
        Public Property MhCode As String
        ''' <summary>
        ''' These five flags are strings, and the tests store and read them as Y or N. A NULL leaves
        ''' the admin page's box unchecked.
        ''' </summary>
        Public Property LPC_DASHBOARD As String
        Public Property LPC_LABPRINT As String
        Public Property LPC_LABRESULT As String
        Public Property LPC_LABDUPLPRINT As String
        Public Property LPC_REPORTS As String
    End Class
End Namespace
