Namespace Cylaza.Mediware.CAS.Core

    ''' <summary>
    ''' Who reopens a visit and for which patient: hospital code, user code and patient number.
    ''' </summary>
    Public Class VisitDto
        Public Property mh_Code As String
        Public Property us_Code As String
        Public Property pt_No As String
    End Class
End Namespace
