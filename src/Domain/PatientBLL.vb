Namespace Cylaza.Mediware.CAS.Domain

    Public Class PatientBLL

        ''' <summary>Length of a patient number, as the patient ID box allows.</summary>
        Private Const PatientNumberLength As Integer = 10

        ''' <summary>
        ''' Turns what was typed into the patient number used for the lookup: a shorter number is
        ''' padded on the left with zeros; blank and anything else come back as typed.
        ''' </summary>
        Public Function PatientNumberConvert(ByVal text As String) As String
            If text.Length > 0 AndAlso text.Length < PatientNumberLength AndAlso text.All(AddressOf Char.IsDigit) Then
                Return text.PadLeft(PatientNumberLength, "0"c)
            End If
            Return text
        End Function
    End Class
End Namespace
