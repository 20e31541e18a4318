' Stand-in for SQLXML's SqlXmlParameter: the value that fills one ? of the command text.
Public Class SqlXmlParameter
    Public Value As Object
End Class
