' Stand-in for the maker's registration-key algorithm (mdlKeygen.Generate), which can't be had.
' It never yields a key in the XXXX-XXXX-XXXX-XXXX form a user can type, so key registration
' always refuses and the licence check stays in force.
Public Module mdlKeygen
    Public Function Generate(ByVal sSerial As String) As String
        Return ""
    End Function
End Module
