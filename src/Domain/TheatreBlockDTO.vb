Namespace Cylaza.Sysatro.CAS.Domain
    ''' <summary>
    ''' One theatre table block as the block screen hands it to the business layer.
    ''' Mode "N" stores a new block, "E" releases the block BkSlno.
    ''' </summary>
    Public Class TheatreBlockDTO
        Public Property ThCode As String
        Public Property TabCode As String
        Public Property BkRemarks As String
        Public Property RelRemarks As String
        Public Property BkSlno As String
        Public Property Mode As String
        Public Property MultiHospitalCode As String
        Public Property UserCode As String
        Public Property BkFrom As DateTime
        Public Property BkTo As DateTime
    End Class
End Namespace
