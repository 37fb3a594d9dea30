''' <summary>
''' Converts a numeric string into Spanish words for the integer part, followed by "con" and the
''' decimal digits as a two-digit figure. Letras first removes a leading minus sign and any leading
''' zeros, then splits the text at the decimal point. It then walks the integer digits from the most
''' significant one, using each digit's place from the right to choose hundreds, tens or units
''' wording and to insert "mil" and "millón"/"millones". The variable signo is used twice: first to
''' mark that the decimal point has been passed, then to tell the units step that a tens word
''' already covered its digit.
''' </summary>
Module aletras

    ''' <summary>
    ''' The words end with a trailing space before any "con" suffix, so "1234.5" gives "un mil
    ''' doscientos treinta y cuatro con 50". The result is an empty string when the value exceeds
    ''' 999999999, and also for an empty or all-zero integer part with no decimals.
    ''' </summary>
    Function Letras(ByVal numero As String) As String

        '********** Esta función devuelve el número pasado por parámetro escrito en letras. Se debe pasar como parámetro
        '********** un string, de lo contrario la parte decimal se pierde. Solamente acepta valores hasta :
        '********** 999999999 (novecientos noventa y nueve millones novecientos noventa y nueve mil novecientos noventa y nueve).
        '********** Los parámetros son los siguientes: 
        '**********           numero : en formato string.

        Dim num_letrass As String = "", num As String, dec As String, signo As String
        ' x only drives the leading-zero loop. y is a digit's place counted from the right (1 =
        ' units, 4 = thousands units, 7 = millions units), and f is the same digit's position from
        ' the left.
        Dim x, y, f As Integer
        Dim digito As String

        num = ""
        dec = ""
        signo = "N"

        ' A negative value keeps its "menos " prefix in the text, while its digits are processed
        ' as if positive.
        If Mid(numero, 1, 1) = "-" Then
            numero = Mid(numero, 2, numero.ToString.Length - 1).ToString
            num_letrass = "menos "
        End If

        ' The loop bound is fixed at the starting length. Each pass drops one leading zero, and
        ' the Else exits at the first other character, so "007.5" becomes "7.5".
        For x = 1 To numero.ToString.Length
            If Mid(numero, 1, 1) = "0" Then
                numero = Trim(Mid(numero, 2, numero.ToString.Length).ToString)
                ' When only zeros were given, the string is now empty and the "menos " prefix is
                ' cleared, so "-000" ends as an empty result.
                If Trim(numero.ToString.Length) = 0 Then
                    num_letrass = ""
                End If
            Else
                Exit For
            End If
        Next x

        ' Characters before the first "." go to num and those after it go to dec; the dot itself
        ' is not copied. For "0.5" this leaves num empty and dec as "5", and the result is just
        ' "con 50".
        For y = 1 To Len(numero)
            If Mid(numero, y, 1) = "." Then
                signo = "S"
            Else
                If signo = "N" Then
                    num = num + Mid(numero, y, 1)
                Else
                    dec = dec + Mid(numero, y, 1)
                End If
            End If
        Next y

        ' A single decimal digit is read as tenths, so "5" becomes "50" and the text ends in "con
        ' 50" rather than "con 5".
        If Len(dec) = 1 Then
            dec = dec + "0"
        End If

        ' signo is reset so that the units step of a number with no tens digit, such as "7" or
        ' "1000", still writes its word.
        signo = "N"
        ' Val reads the cleaned string, and anything above 999999999 skips the conversion and
        ' returns an empty string.
        If Val(numero) <= 999999999 Then
            For y = Len(num) To 1 Step -1
                ' For num = "345", y = 3 gives f = 1 (the "3"), y = 2 gives f = 2, and y = 1 gives
                ' f = 3.
                f = Len(num) - (y - 1)

                Select Case y
                    Case 3, 6, 9
                        digito = Mid(num, f, 1)
                        ' "cien" is used only when the two digits after it are both zero, so "100"
                        ' gives "cien " and "105" gives "ciento cinco ". A zero hundreds digit
                        ' adds nothing.
                        If digito = "1" Then
                            If Mid(num, f + 1, 1) = "0" And Mid(num, f + 2, 1) = "0" Then
                                num_letrass = num_letrass + "cien "
                            Else
                                num_letrass = num_letrass + "ciento "
                            End If
                        ElseIf digito = "2" Then
                            num_letrass = num_letrass + "doscientos "
                        ElseIf digito = "3" Then
                            num_letrass = num_letrass + "trescientos "
                        ElseIf digito = "4" Then
                            num_letrass = num_letrass + "cuatrocientos "
                        ElseIf digito = "5" Then
                            num_letrass = num_letrass + "quinientos "
                        ElseIf digito = "6" Then
                            num_letrass = num_letrass + "seiscientos "
                        ElseIf digito = "7" Then
                            num_letrass = num_letrass + "setecientos "
                        ElseIf digito = "8" Then
                            num_letrass = num_letrass + "ochocientos "
                        ElseIf digito = "9" Then
                            num_letrass = num_letrass + "novecientos "
                        End If
                    Case 2, 5, 8
                        digito = Mid(num, f, 1)
                        ' signo is cleared at every tens position, so a flag set in a higher group
                        ' cannot suppress this group's units word; in "15005" the "quince" of the
                        ' thousands does not hide the final "cinco".
                        signo = "N"
                        ' Ten to fifteen are single words, so signo "S" makes the units step skip
                        ' its digit. Sixteen to nineteen write "dieci" and let the units word
                        ' follow with no space, as in "dieci" + "seis ".
                        If digito = "1" Then
                            If Mid(num, f + 1, 1) = "0" Then
                                signo = "S"
                                num_letrass = num_letrass + "diez "
                            End If
                            If Mid(num, f + 1, 1) = "1" Then
                                signo = "S"
                                num_letrass = num_letrass + "once "
                            End If
                            If Mid(num, f + 1, 1) = "2" Then
                                signo = "S"
                                num_letrass = num_letrass + "doce "
                            End If
                            If Mid(num, f + 1, 1) = "3" Then
                                signo = "S"
                                num_letrass = num_letrass + "trece "
                            End If
                            If Mid(num, f + 1, 1) = "4" Then
                                signo = "S"
                                num_letrass = num_letrass + "catorce "
                            End If
                            If Mid(num, f + 1, 1) = "5" Then
                                signo = "S"
                                num_letrass = num_letrass + "quince "
                            End If
                            If Mid(num, f + 1, 1) > "5" Then
                                signo = "N"
                                num_letrass = num_letrass + "dieci"
                            End If
                        ElseIf digito = "2" Then
                            ' Twenty-one to twenty-nine are joined the same way, so "veinti" +
                            ' "tres " gives "veintitres ".
                            If Mid(num, f + 1, 1) = "0" Then
                                num_letrass = num_letrass + "veinte "
                                signo = "S"
                            Else
                                num_letrass = num_letrass + "veinti"
                                signo = "N"
                            End If
                        ElseIf digito = "3" Then
                            ' From thirty up, a round ten is one word with signo "S". Otherwise "
                            ' y " is written and the units word follows, so "45" gives "cuarenta y
                            ' cinco ".
                            If Mid(num, f + 1, 1) = "0" Then
                                num_letrass = num_letrass + "treinta "
                                signo = "S"
                            Else
                                num_letrass = num_letrass + "treinta y "
                                signo = "N"
                            End If
                        ElseIf digito = "4" Then
                            If Mid(num, f + 1, 1) = "0" Then
                                num_letrass = num_letrass + "cuarenta "
                                signo = "S"
                            Else
                                num_letrass = num_letrass + "cuarenta y "
                                signo = "N"
                            End If
                        ElseIf digito = "5" Then
                            If Mid(num, f + 1, 1) = "0" Then
                                num_letrass = num_letrass + "cincuenta "
                                signo = "S"
                            Else
                                num_letrass = num_letrass + "cincuenta y "
                                signo = "N"
                            End If
                        ElseIf digito = "6" Then
                            If Mid(num, f + 1, 1) = "0" Then
                                num_letrass = num_letrass + "sesenta "
                                signo = "S"
                            Else
                                num_letrass = num_letrass + "sesenta y "
                                signo = "N"
                            End If
                        ElseIf digito = "7" Then
                            If Mid(num, f + 1, 1) = "0" Then
                                num_letrass = num_letrass + "setenta "
                                signo = "S"
                            Else
                                num_letrass = num_letrass + "setenta y "
                                signo = "N"
                            End If
                        ElseIf digito = "8" Then
                            If Mid(num, f + 1, 1) = "0" Then
                                num_letrass = num_letrass + "ochenta "
                                signo = "S"
                            Else
                                num_letrass = num_letrass + "ochenta y "
                                signo = "N"
                            End If
                        ElseIf digito = "9" Then
                            If Mid(num, f + 1, 1) = "0" Then
                                num_letrass = num_letrass + "noventa "
                                signo = "S"
                            Else
                                num_letrass = num_letrass + "noventa y "
                                signo = "N"
                            End If
                        End If
                    Case 1, 4, 7
                        digito = Mid(num, f, 1)
                        ' A one in the final units place is "uno", while a one before "mil" or
                        ' "millón" is written "un", so "1000" gives "un mil ".
                        If digito = "1" Then
                            If signo = "N" Then
                                If y = 1 Then
                                    num_letrass = num_letrass + "uno "
                                Else
                                    num_letrass = num_letrass + "un "
                                End If
                            End If
                        ElseIf digito = "2" Then
                            If signo = "N" Then
                                num_letrass = num_letrass + "dos "
                            End If
                        ElseIf digito = "3" Then
                            If signo = "N" Then
                                num_letrass = num_letrass + "tres "
                            End If
                        ElseIf digito = "4" Then
                            If signo = "N" Then
                                num_letrass = num_letrass + "cuatro "
                            End If
                        ElseIf digito = "5" Then
                            If signo = "N" Then
                                num_letrass = num_letrass + "cinco "
                            End If
                        ElseIf digito = "6" Then
                            If signo = "N" Then
                                num_letrass = num_letrass + "seis "
                            End If
                        ElseIf digito = "7" Then
                            If signo = "N" Then
                                num_letrass = num_letrass + "siete "
                            End If
                        ElseIf digito = "8" Then
                            If signo = "N" Then
                                num_letrass = num_letrass + "ocho "
                            End If
                        ElseIf digito = "9" Then
                            If signo = "N" Then
                                num_letrass = num_letrass + "nueve "
                            End If
                        End If
                End Select
                ' "mil" is added after the thousands units digit unless the number has seven or
                ' more digits and its whole thousands group is "000". For "5000000", Mid(num, 2,
                ' 3) is "000", so the result is "cinco millones " with no "mil".
                If y = 4 Then
                    If Len(num) <= 6 OrElse Mid(num, Len(num) - 5, 3) <> "000" Then
                        num_letrass = num_letrass + "mil "
                    End If
                End If

                ' "millón" is chosen only for seven-digit numbers starting with 1. For example,
                ' "21000000" gives "veintiun millones ".
                If y = 7 Then
                    If Len(num) = 7 And Mid(num, 1, 1) = "1" Then
                        num_letrass = num_letrass + "millón "
                    Else
                        num_letrass = num_letrass + "millones "
                    End If
                End If
            Next y

            ' The decimal digits are appended as figures, not as words.
            If dec <> "" Then
                Return num_letrass + "con " + dec
            Else
                Return num_letrass
            End If
        Else
            Return ""
        End If
    End Function

End Module
