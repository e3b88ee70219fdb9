Module KeyPressFilters
''' <summary>
''' Returns True to block a character. Only digits pass, so backspace and Ctrl shortcuts are blocked
''' too.
''' </summary>
Friend Function isNumericText(ASC_Code As Integer) As Boolean
    If (ASC_Code < 48 Or ASC_Code > 57) Then
        Return True
    Else
        Return False
    End If
End Function
''' <summary>
''' True means reject. Codes above 127 pass, so accented letters get through, while punctuation
''' other than '-' and '_' is blocked.
''' </summary>
Friend Function isNameText(X As Integer) As Boolean
    ' allow '-'
    If X = 45 Then Return False
    ' if a number allow it
    If X > 47 And X < 58 Then Return False
    ' if caps allow it
    If X > 64 And X < 91 Then Return False
    ' if lowers allow it
    If X > 96 And X < 123 Then Return False
    ' if BCKSPC allow it
    If X = 8 Then Return False
    ' if SPACE allow it
    If X = 32 Then Return False
    ' if UNDERSCORE allow it
    If X = 95 Then Return False
    ' if greater than DEL allow it
    If X > 127 Then Return False
    ' if CTRL+C allow it
    If X = 3 Then Return False
    ' if CTRL+V allow it
    If X = 22 Then Return False
    ' if CTRL+X allow it
    If X = 24 Then Return False
    Return True
End Function
''' <summary>
''' Narrower than isNameText: space, '-', '_', Ctrl+V and Ctrl+X are all rejected.
''' </summary>
Friend Function isPairingKey(X As Integer) As Boolean
    ' if a number allow it
    If X > 47 And X < 58 Then Return False
    ' if caps allow it
    If X > 64 And X < 91 Then Return False
    ' if lowers allow it
    If X > 96 And X < 123 Then Return False
    ' if BCKSPC allow it
    If X = 8 Then Return False
    ' if greater than DEL allow it
    If X > 127 Then Return False
    ' if CTRL+C allow it
    If X = 3 Then Return False
    Return True
End Function
''' <summary>
''' Only hex digits, backspace and Ctrl+C pass; codes above 127 and pasting are rejected.
''' </summary>
Friend Function isHEXText(X As Integer) As Boolean
    ' allow 0 to 9
    If X > 47 And X < 58 Then Return False
    ' allow A to F
    If X > 64 And X < 71 Then Return False
    ' allow a to f
    If X > 96 And X < 103 Then Return False
    ' if BCKSPC allow it
    If X = 8 Then Return False
    ' if CTRL+C allow it
    If X = 3 Then Return False
    Return True
End Function
End Module
