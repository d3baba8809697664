Option Compare Text
Namespace BarCodes
Module CBEncoder

    'cb: codigo a imprimir
    Public Function CodifyCode39(ByVal cb As String) As String
        Return "*" & cb & "*"
    End Function

    'cb: codigo a imprimir
    Private Function CtrlEAN13(ByVal cb As String) As String

        Dim sum As Integer = 0
        'Paso 3: hallar la suma S que resulta de sumar las cifras de lugar par del codigo de barras e inmediatamente multiplicar 
        'el resultado por 3
        For i As Integer = 11 To 0 Step -2
            sum += Integer.Parse(cb(i).ToString())
        Next
        sum *= 3
        'Paso 4: Hallar el digito (modulo 10) que hay que sumar a s para que sea multiplo de 10, dicho digito es por definicion, 
        'el digito de control. 
        'S(10-S mod 10) . 
        For i As Integer = 10 To 0 Step -2
            sum += Integer.Parse(cb(i).ToString())
        Next
        ' The outer Mod 10 turns a remainder of 0 into check digit 0 rather than 10. For example,
        ' "400638133393" gives 3×23 + 20 = 89, so the check digit is 1.
        Return cb & ChrW(48 + (10 - sum Mod 10) Mod 10)

    End Function
    'cb: codigo a imprimir
    Public Function CodifyEAN13(ByVal cb As String) As String
        Dim s As String = ""
        Dim code As String
        Dim full As Integer
        Dim init As Integer
        Dim val As Long
        Dim i As Integer
        Dim k As Integer
        Dim c1, c2 As Char

        ' PadLeft never shortens, so input over 12 characters fails the length test and throws.
        cb = cb.PadLeft(12, "0"c)

        If (cb.Length = 12) Then

            ' Long.Parse throws if the padded text is not a number.
            val = Long.Parse(cb)

            If (cb.Length = 12) Then
                cb = CtrlEAN13(cb)
            End If

            c1 = cb(0)
            ' The first digit is written as is. The second becomes A-J.
            code = c1.ToString() & ChrW(65 + Integer.Parse(cb(1).ToString()))

            c2 = cb(0)
            init = Integer.Parse(c2.ToString())

            For i = 2 To 6

                full = 75

                ' The leading digit chooses, for each of positions 2-6, either A-J (65) or K-T
                ' (75). Leading digit 0 uses A-J throughout.
                Select Case i
                    Case 2
                        Select Case init
                            Case 0, 1, 2, 3
                                full = 65
                        End Select
                    Case 3
                        Select Case init
                            Case 0, 4, 7, 8
                                full = 65
                        End Select
                    Case 4
                        Select Case init
                            Case 0, 1, 4, 5, 9
                                full = 65
                        End Select
                    Case 5
                        Select Case init
                            Case 0, 2, 5, 6, 7
                                full = 65
                        End Select
                    Case 6
                        Select Case init
                            Case 0, 3, 6, 8, 9
                                full = 65
                        End Select
                End Select


                c2 = cb(i)
                code &= ChrW(full + Integer.Parse(c2.ToString()))
            Next

            ' This separates the left six digits from the right six, which use a-j.
            code &= "*"

            For k = 7 To 12
                c2 = cb(k)
                code &= ChrW(97 + Integer.Parse(c2.ToString()))
            Next

            code &= "+"

            s = code
        Else
            Throw New Exception("Bad length")
        End If
        Return s
    End Function

    'mini: salida, se descuenta la cantidad de numeros consecutivos(se inicializa en 4)
    'chaine: string a revisar
    'i: posición en el string donde se revisara
    Private Sub TestNum(ByVal cb As String, ByVal i As Integer, ByRef mini As Integer)
        ' The decrement means mini ends at -1 only when every position from i+mini down to i is a
        ' digit. Any non-digit, or too few remaining characters, leaves it at 0 or more.
        mini -= 1
        If (i + mini) < cb.Length Then
            While mini >= 0
                If (Asc(cb.Chars(i + mini)) >= 48 AndAlso Asc(cb.Chars(i + mini)) <= 57) = False Then
                    Return
                End If
                mini -= 1
            End While
        End If
    End Sub


    Public Function CodifyCode128(ByVal cb As String) As String
        Dim s As String = ""
        Dim isValid As Boolean = True


        ' Empty input returns "" with no start or stop characters.
        If cb.Length > 0 Then

            For i As Integer = 0 To cb.Length - 1
                ' 203 is the only accepted code outside printable ASCII.
                If (Asc(cb.Chars(i)) >= 32 AndAlso Asc(cb.Chars(i)) <= 126) OrElse Asc(cb.Chars(i)) = 203 Then
                Else
                    isValid = False
                    Exit For
                End If
            Next

            Dim bCEncoded As Boolean = True

            If isValid Then
                Dim i As Integer = 0
                Dim c As Integer = 0
                Dim charactCase As Integer = 0

                While i < cb.Length
                    If bCEncoded Then
                        ' Four digits are enough to enter mode C at the start or when exactly four
                        ' characters remain (i+3 = last index); elsewhere six are needed.
                        If i = 0 OrElse (i + 3 = cb.Length - 1) Then
                            charactCase = 4
                        Else
                            charactCase = 6
                        End If

                        TestNum(cb, i, charactCase)
                        If charactCase < 0 Then
                            If i = 0 Then
                                s = ChrW(210).ToString() 'Ò C128 Change mode C starting
                            Else
                                s &= ChrW(204) ' Ì C128 Change mode C
                            End If
                            bCEncoded = False
                        ElseIf i = 0 Then
                            s = ChrW(209).ToString() 'Ñ C128 start char A
                        End If
                    End If

                    If bCEncoded = False Then
                        charactCase = 2
                        TestNum(cb, i, charactCase)
                        If charactCase < 0 Then
                            c = Integer.Parse(cb.Substring(i, 2))
                            ' A pair 00-94 maps to 32-126 and 95-99 maps to 200-204. For example,
                            ' "42" becomes "J" and "97" becomes ChrW(202).
                            c = If(c < 95, c + 32, c + 105)
                            s &= ChrW(c)
                            i += 2
                        Else
                            s &= ChrW(205) 'Í C128 Change mode A
                            bCEncoded = True
                        End If

                    End If

                    If bCEncoded Then
                        s &= cb(i).ToString()
                        i += 1
                    End If
                End While

                Dim w As Integer = 0
                c = 0

                For i = 0 To s.Length - 1
                    w = Asc(s(i))
                    ' This reverses the character mapping, so 209 becomes value 104 and 210
                    ' becomes 105.
                    w = If(w < 127, w - 32, w - 105)
                    ' Position 0 counts with weight 1. For example, ChrW(209) & "A" gives 104 Mod
                    ' 103 = 1, then 1 + 33 = 34, so the check character is "B".
                    If i = 0 Then
                        c = w
                    End If
                    c = ((c + (i * w))) Mod 103
                Next

                c = If(c < 95, c + 32, c + 105)

                s &= ChrW(c) & ChrW(211)

            Else
                Throw New Exception("Character not valid")
            End If
        End If

        Return s


    End Function

    'cod128(Cadena a codificar)
    'Rutina de c¢digo de barras C128B actualizada en funci¢n de la longitud de la cadena y enlace con C128A cuando es necesario
    Public Function codigo128B(ByVal cod As String) As String
        Dim car(cod.Length) As Char
        Dim val, k, i, c, checksum, cara As Integer
        Dim s, carfin As String

        'Longitud de la cadena 
        i = cod.Length
        'Inicializaci¢n c¢digo B
        c = 1
        checksum = 104
        'Creaci¢n array con los caracteres
        For k = 0 To i - 1
            car(k) = Mid(cod, k + 1, 1)
        Next

        c = 0
        While c < i
            val = Asc(car(c))
            c += 1
            ' Weights are the 1-based positions. For example, "A" gives 104 + 33 = 137, and 137
            ' Mod 103 = 34, which is "B".
            checksum += ((val - 32) * c)    'Cálculo checksum
        End While

        checksum = checksum Mod 103      'check sum – nos liberamos del resto
        cara = checksum

        Select Case checksum
            Case Is < 95                        'Rango 0-94
                checksum += 32
                carfin = Chr(checksum)
            Case 96
                carfin = "€"
            Case 98
                carfin = "‚"
            Case 99
                carfin = "ƒ"
            Case 100
                carfin = "„"
            Case 101
                carfin = "…"
            Case 102
                carfin = "†"
            Case Else
                ' 95 and 97 become Chr(200) and Chr(202), as in codigo128A.
                checksum += 105
                carfin = Chr(checksum)
        End Select

        ' construcci¢n de la cadena
        s = Chr(136) & cod & carfin & Chr(138) ' código B  
        s = s.Replace(Chr(32), Chr(232))        'Reconstruye el espacio
        s = s.Replace(Chr(127), Chr(192))       'Reconstruye la barra vertical
        Return s
    End Function

    'cod128(Cadena a codificar)
    'Rutina de c¢digo de barras C128A act
    Public Function codigo128A(ByVal cod As String) As String
        Dim car(cod.Length) As Char
        Dim val, k, i, c, checksum, cara As Integer
        Dim s, carfin As String

        'Longitud de la cadena 
        i = cod.Length
        'Inicializaci¢n c¢digo A
        c = 1
        checksum = 103
        'Creaci¢n array con los caracteres
        For k = 0 To i - 1
            car(k) = Mid(cod, k + 1, 1)
        Next

        c = 0
        While c < i
            val = Asc(car(c))
            c += 1
            checksum += ((val - 32) * c)    'Sum of the product of the order of the char's by its ASCII value
        End While

        checksum = checksum Mod 103      'Mod 103 of the checksum
        cara = checksum

        Select Case checksum
            Case Is < 95                        ' 0 - 94
                checksum += 32
                carfin = Chr(checksum)
            Case 96
                carfin = "€"
            Case 98
                carfin = "‚"
            Case 99
                carfin = "ƒ"
            Case 100
                carfin = "„"
            Case 101
                carfin = "…"
            Case 102
                carfin = "†"
            Case Else
                ' 95 and 97 become Chr(200) and Chr(202).
                checksum += 105
                carfin = Chr(checksum)
        End Select

        ' Create the final string
        s = Chr(135) & cod & carfin & Chr(138) ' code A  
        s = s.Replace(Chr(32), Chr(232))        'Rebuild the space char
        s = s.Replace(Chr(127), Chr(192))       'Rebuild the vertical bar char
        Return s
    End Function

    'mini: salida, se descuenta la cantidad de numeros consecutivos(se inicializa en 4)
    'chaine: string a revisar
    'i: posición en el string donde se revisara
    Sub TestNum(ByRef mini, ByRef chaine, ByRef i)

        mini = mini - 1

        ' Positions are 1-based for Mid, hence <= rather than <.
        If i + mini <= Len(chaine) Then
            While mini >= 0
                If Asc(Mid(chaine, i + mini, 1)) < Asc("0") Or Asc(Mid(chaine, i + mini, 1)) > Asc("9") Then Exit Sub
                mini = mini - 1
            End While
        End If

    End Sub

    Public Function code128(ByVal chaine As String)

        Dim checksum As Double = Nothing
        Dim minimini, c As Integer
        Dim testmini As Boolean
        Dim i, charCode As Integer
        Dim result As Object = ""

        If Len(chaine) > 0 Then

            For c = 1 To Len(chaine)
                charCode = Asc(Mid(chaine, c, 1))
                If (charCode >= 32 AndAlso charCode <= 126) OrElse charCode = 203 Then
                Else
                    ' c = 0 marks invalid input. A completed loop leaves c at Len + 1, so invalid
                    ' text returns "" instead of throwing.
                    c = 0
                    Exit For
                End If
            Next

            result = ""
            testmini = True

            If c > 0 Then
                c = 1
                While c <= Len(chaine)
                    If testmini = True Then
                        minimini = IIf(c = 1 Or c + 3 = Len(chaine), 4, 6)
                        TestNum(minimini, chaine, c)
                        If minimini < 0 Then
                            If c = 1 Then
                                result = Chr(210) 'Ò C128 Change mode C starting
                            Else
                                result &= Chr(204) ' Ì C128 Change mode C
                            End If
                            testmini = False
                        ElseIf c = 1 Then
                            result = Chr(209) 'Ñ C128 start char A
                        End If
                    End If

                    ' Comparing the Boolean with 0 is true when testmini is False.
                    If testmini = 0 Then
                        minimini = 2
                        TestNum(minimini, chaine, c)
                        If minimini < 0 Then
                            i = Val(Mid(chaine, c, 2))
                            i = IIf(i < 95, i + 32, i + 105)
                            result = result & Chr(i)
                            c = c + 2
                        Else
                            result = result & Chr(205) 'Í C128 Change mode A
                            testmini = True
                        End If
                    End If

                    If testmini Then
                        result = result & Mid(chaine, c, 1)
                        c = c + 1
                    End If

                End While

                For c = 1 To Len(result)
                    i = Asc(Mid(result, c, 1))
                    i = IIf(i < 127, i - 32, i - 105)
                    ' As in CodifyCode128, the first character is counted with weight 1.
                    If c = 1 Then checksum = i
                    checksum = (checksum + ((c - 1) * i)) Mod 103
                Next
                checksum = IIf(checksum < 95, checksum + 32, checksum + 105)
                result = result & Chr(CInt(checksum)) & Chr(211)
            End If
        End If

        Return result

    End Function


End Module
End Namespace
