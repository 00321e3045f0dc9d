''' <summary>
''' Stateless predicates that each take a character code as an Integer and return True only when it
''' belongs to one fixed set, such as digits, hex digits, the printable range or single punctuation
''' marks. None of them reads a field or calls another, so a caller can use them in any order and
''' join them with Or. Any code outside a method's own set, including negative or large values,
''' gives False.
''' </summary>
Public Class Key

    ''' <summary>
    ''' Generic equality test for codes that no fixed predicate covers: Data 36 with CharToFilter 36
    ''' gives True, and Data 36 with CharToFilter 37 gives False.
    ''' </summary>
    Public Function FindingSpecialChar(Data As Integer, CharToFilter As Integer) As Boolean
        If Data = CharToFilter Then
            Return True
        Else
            Return False
        End If
    End Function

    Public Function Allowed_Chars(Data As Integer) As Boolean
        ' Range is 33 to 127 inclusive, so space (32) and all lower control codes fail, while 127
        ' passes.
        If Data < 33 Or Data > 127 Then
            Return False
        Else
            Return True
        End If
    End Function

    Public Function Number_Only(Data As Integer) As Boolean
        ' Only ASCII '0' to '9' pass.
        If Data < 48 Or Data > 57 Then
            Return False
        Else
            Return True
        End If
    End Function

    Public Function Hex_Number_Only(Data As Integer) As Boolean
        ' Accepts '0'-'9', 'A'-'F' and 'a'-'f', so both letter cases pass; 'G' (71) fails.
        If (Data >= 48 And Data <= 57) Or (Data >= 65 And Data <= 70) Or (Data >= 97 And Data <= 102) Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Space (32) fails Allowed_Chars, so this is the separate test that accepts it.
    ''' </summary>
    Public Function Space_Only(Data As Integer) As Boolean
        If Data = 32 Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' 43 is the code for '+'.
    ''' </summary>
    Public Function Plus_Only(Data As Integer) As Boolean
        If Data = 43 Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' 45 is the code for '-'.
    ''' </summary>
    Public Function Minus_Only(Data As Integer) As Boolean
        If Data = 45 Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Accepts either decimal separator, 44 for ',' or 46 for '.'; Comma_Only and Point_Only test
    ''' each mark alone.
    ''' </summary>
    Public Function CommaPoint_Only(Data As Integer) As Boolean
        If Data = 44 Or Data = 46 Then
            Return True
        Else
            Return False
        End If
    End Function

    Public Function Comma_Only(Data As Integer) As Boolean
        If Data = 44 Then
            Return True
        Else
            Return False
        End If
    End Function

    Public Function Point_Only(Data As Integer) As Boolean
        If Data = 46 Then
            Return True
        Else
            Return False
        End If
    End Function


    ''' <summary>
    ''' All three codes are below 33 and fail Allowed_Chars, so this is the test that accepts them.
    ''' </summary>
    Public Function EnterEscTab_Only(Data As Integer) As Boolean
        ' 9 is Tab, 13 is Enter and 27 is Escape.
        If Data = 9 Or Data = 13 Or Data = 27 Then
            Return True
        Else
            Return False
        End If
    End Function

    Public Function CancBackSpace_Only(Data As Integer) As Boolean
        ' 8 is Backspace and 24 is the Ctrl+X code.
        If Data = 8 Or Data = 24 Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Both codes are below 33 and so also fail Allowed_Chars.
    ''' </summary>
    Public Function Copy_Paste_Only(Data As Integer) As Boolean
        ' 3 and 22 are the codes typed by Ctrl+C and Ctrl+V.
        If Data = 3 Or Data = 22 Then
            Return True
        Else
            Return False
        End If
    End Function

End Class
