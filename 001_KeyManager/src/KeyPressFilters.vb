''' <summary>
''' Character filters for key input: each function returns True when the given character code falls
''' outside its allowed set, and False when it should be accepted.
''' </summary>
Module KeyPressFilters

    Friend Function isNumericText(ByVal ASC_Code As Integer) As Boolean
        ' Rejects printable characters other than the digits 0 to 9; control codes below 32 always
        ' pass.
        If (ASC_Code >= 32) AndAlso ((ASC_Code < Asc("0")) OrElse (ASC_Code > Asc("9"))) Then
            Return True
        Else
            Return False
        End If
    End Function
    Friend Function isNameText(ByVal X As Integer) As Boolean
        'space 32, - 45, a-z 97-122, A-Z 65-90, 95 'underscore 

        If (X = 45) OrElse (((X > 47) And (X < 58))) OrElse (((X > 64) And (X < 91))) OrElse (((X > 96) And (X < 123))) OrElse (X = 8) OrElse (X = 32) OrElse (X = 95) OrElse (X > 127) OrElse (X = 3) OrElse (X = 22) OrElse (X = 24) Then
            Return False
        Else
            Return True
        End If

    End Function
    Friend Function isPairingKey(ByVal X As Integer) As Boolean
        'a-z 97-122, A-Z 65-90, 0-9 48-57

        If (((X > 47) And (X < 58))) OrElse (((X > 64) And (X < 91))) OrElse (((X > 96) And (X < 123))) OrElse (X = 8) OrElse (X > 127) OrElse (X = 3) Then
            Return False
        Else
            Return True
        End If

    End Function
    Friend Function isHEXText(ByVal X As Integer) As Boolean
        'HEX A-F 65-70, a-f 97-102, 0-9 48-57

        If (((X > 47) And (X < 58))) OrElse (((X > 64) And (X < 71))) OrElse (((X > 96) And (X < 103))) OrElse (X = 8) OrElse (X = 3) Then
            Return False
        Else
            Return True
        End If

    End Function
End Module
