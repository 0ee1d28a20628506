Namespace Utilidades
Partial Public Class Utilidades1

    ''' <summary>
    ''' Each UTF-16 code unit is checked, and the function returns True at the first one above 127;
    ''' an empty string returns False.
    ''' </summary>
    Public Function ContainsUnicode(ByVal inputstr As String) As Boolean
        Dim startpos As Integer
        Dim chararray() As Char = inputstr.ToCharArray
        Dim chararraylength As Integer = chararray.Length() - 1

        For startpos = 0 To chararraylength Step 1
            If AscW(chararray(startpos)) > 127 Then
                Return 1 = 1
            End If
        Next

        Return 1 = 0

    End Function

    ''' <summary>
    ''' Each output character is the input character's code plus the code of one key character,
    ''' folded into the printable range; for example, 'A' (65) with key 'B' (66) gives 131, minus 94
    ''' is 37, which is '%'.
    ''' </summary>
    Public Function Crypt(Inpu As String, CKey As String) As String
        Dim Acumu As String = ""
        Dim ContC As Integer = 1
        ' Key reading starts at position 3, so CKey must be long enough for every position
        ' reached.
        Dim ContK As Double = 3 ^ ContC
        Dim LenI As Integer = Len(Inpu)
        For I = 1 To LenI
            If ContainsUnicode(Inpu) Then : Inpu = "a" : End If
            Dim K As Double = Asc(Mid(Inpu, I, 1)) + Asc(Mid(CKey, CInt(ContK), 1))

            If K < 32 Then
                K = 64
            End If

            If K > 126 Then
                K = K - 94
            End If

            Acumu = Acumu & Chr(CInt(K))
            ContK = ContK + 1

            ' Positions run 3..9, restart at 9 and run to 27, then 27..81, and so on; once ContC
            ' reaches 9 it stays there, so the span 19683..59049 repeats.
            If ContK > (3 ^ (ContC + 1)) Then
                If ContC = 1 Then
                    ContC = 2
                ElseIf ContC = 2 Then
                    ContC = 3
                ElseIf ContC = 3 Then
                    ContC = 4
                ElseIf ContC = 4 Then
                    ContC = 5
                ElseIf ContC = 5 Then
                    ContC = 6
                ElseIf ContC = 6 Then
                    ContC = 7
                ElseIf ContC = 7 Then
                    ContC = 8
                ElseIf ContC = 8 Then
                    ContC = 9
                End If
                ContK = 3 ^ ContC
            End If
        Next
        Return Acumu
    End Function

End Class
End Namespace
