' Validation and conversion helpers for user input. Several validators store a Spanish error
' message in a private field that callers read afterwards through getMensajeError, so the check
' must run before the message is fetched. Other methods map month numbers to names and back, swap
' "True"/"False" with "Si"/"No", and format and check 11-character CUIT strings.
' getStringConection builds a new connection object in the module-level variable and returns its
' connection string.
Imports ClasesConexionGestionQuick.clsConectarPostgreSQL
Public Class clsUtilidades
    ''' <summary>
    ''' Holds the message from the last validator that set one; it is kept per instance and stays
    ''' until another validator overwrites it.
    ''' </summary>
    Private strMensajeError As String

    Public Function getStringConection() As String
        ' Each call replaces the shared module variable, so any code that reads conPostgreSQL
        ' afterwards sees this new instance.
        conPostgreSQL = New ClasesConexionGestionQuick.clsConectarPostgreSQL

        Return conPostgreSQL.getStringConection

    End Function

    Function checkMail(ByVal Mail As String) As Boolean
        Dim ValorRetorno As Boolean = True

        If InStr(Mail, "@") = 0 Or InStr(Mail, ".") = 0 Or Len(Mail) < 7 Then
                ValorRetorno = False
        End If

        Return ValorRetorno
    End Function

    Public Function obtenerValorNoNulo(ByVal valor) As Object
        ' Returns a single space rather than an empty string when the value is Nothing or its text
        ' is empty.
        If valor Is Nothing OrElse valor.ToString() = "" Then

            Return " "

        Else

            Return valor

        End If

    End Function

    Public Function obtenerNumeroNoNulo(ByVal valor) As Object
        If valor Is Nothing OrElse valor.ToString() = "" Then

            ' Returns an Integer 0 boxed as Object, while any other value comes back unchanged and
            ' keeps its type.
            Return 0

        Else

            Return valor

        End If

    End Function

    Public Function esNumeroCero_o_Positivo(ByVal Numero As String) As Boolean
        ' The message is set before the check, so it is present even when the result is True.
        strMensajeError = "La número ingresado no es válido.!"
        Dim retorno As Boolean = False
        If Numero <> "" Then
            If IsNumeric(Numero) Then
                ' The string is converted to a number for the comparison: "0" and "5" pass, and
                ' "-3" fails.
                If Numero >= 0 Then
                    retorno = True
                End If
            End If
        End If
        Return retorno
    End Function

    Public Function esNumeroCero_o_Negativo(ByVal Numero As String) As Boolean
        strMensajeError = "La número ingresado no es válido.!"
        Dim retorno As Boolean = False
        If Numero <> "" Then
            If IsNumeric(Numero) Then
                If Numero <= 0 Then
                    retorno = True
                End If
            End If
        End If
        Return retorno
    End Function

    Public Function esNumero(ByVal Numero As String) As Boolean
        strMensajeError = "La número ingresado no es válido.!"
        Dim retorno As Boolean = False

        If Numero <> "" Then
            If IsNumeric(Numero) Then
                retorno = True
            End If
        End If
        Return retorno
    End Function

    Public Function esFecha(ByVal fecha As String) As Boolean
        Dim retorno As Boolean = False
        strMensajeError = "La fecha ingresada no es válida.!"
        If (fecha <> "") Then
            If IsDate(fecha) Then
                retorno = True
            End If
        End If

        Return retorno

    End Function

    Public Function esCadenaVacia(ByVal texto As String) As Boolean
        ' VB's = treats Nothing as equal to "", so Nothing also counts as empty. The message is
        ' set only on this branch, so a False result leaves the previous message in place.
        If texto = "" Then
            strMensajeError = "El texto ingresado no es válido.!"
            Return True
        End If
        Return False
    End Function

    Public Function esNumeroPositivo(ByVal Numero As String) As Boolean
        Dim retorno As Boolean = False
        strMensajeError = "El valor ingresado no es válido.!"


        If Numero <> "" Then
            If IsNumeric(Numero) Then
                If Numero > 0 Then
                    retorno = True
                End If
            End If
        End If
        Return retorno
    End Function

    Public Function esPorcentaje(ByVal Numero As String) As Boolean
        Dim retorno As Boolean = False
        ' Both bounds are inclusive and the string is converted for each comparison. There is no
        ' emptiness or numeric guard before it, and no message is set.
        If Numero <= 100 And Numero >= 0 Then
            retorno = True
        End If
        Return retorno
    End Function

    Public Function esPorcentajePositivo_o_Negativo(ByVal Numero As String) As Boolean
        Dim retorno As Boolean = False
        ' Accepts -100 through 1000 inclusive.
        If Numero <= 1000 And Numero >= -100 Then
            retorno = True
        End If
        Return retorno
    End Function


    Public Function getMensajeError() As String
        Return strMensajeError
    End Function

    Public Function getNombreMes(ByVal NroMes As Integer) As String
        Select Case NroMes
            Case "0"
                Return "todos los meses"
            Case "1"
                Return "Enero"
            Case "2"
                Return "Febrero"
            Case "3"
                Return "Marzo"
            Case "4"
                Return "Abril"
            Case "5"
                Return "Mayo"
            Case "6"
                Return "Junio"
            Case "7"
                Return "Julio"
            Case "8"
                Return "Agosto"
            Case "9"
                Return "Septiembre"
            Case "10"
                Return "Octubre"
            Case "11"
                Return "Noviembre"
            Case "12"
                Return "Diciembre"
            Case Else
                Return ""
        End Select
    End Function

    Public Function getNumeroMes(ByVal NombreMes As String) As Integer
        Select Case NombreMes
            Case "Enero"
                Return 1
            Case "Febrero"
                Return 2
            Case "Marzo"
                Return 3
            Case "Abril"
                Return 4
            Case "Mayo"
                Return 5
            Case "Junio"
                Return 6
            Case "Julio"
                Return 7
            Case "Agosto"
                Return 8
            Case "Septiembre"
                Return 9
            Case "Octubre"
                Return 10
            Case "Noviembre"
                Return 11
            Case "Diciembre"
                Return 12
            Case Else
                Return 0
        End Select
    End Function

    Public Function getSiNo(ByVal TrueFalse As String) As String
        ' Matches the text form of a Boolean; getTrueFalse does the reverse mapping, and unknown
        ' input gives "" in both.
        Select Case TrueFalse
            Case "False"
                Return "No"
            Case "True"
                Return "Si"
            Case Else
                Return ""
        End Select

    End Function

    Public Function getTrueFalse(ByVal SiNo As String) As String
        Select Case SiNo
            Case "No"
                Return "False"
            Case "Si"
                Return "True"
            Case Else
                Return ""
        End Select

    End Function

    Public Function getCUITFormateado(ByVal CUIT11Digitos As String) As String
        Dim ValorRetorno As String
        ' Only the length is checked. "20123456789" becomes "20-12345678-9" through 1-based Mid
        ' slices of 2, 8 and 1 characters.
        If CUIT11Digitos.Length = 11 Then


            ValorRetorno = Mid(CUIT11Digitos, 1, 2)
            ValorRetorno = ValorRetorno & "-"
            ValorRetorno = ValorRetorno & Mid(CUIT11Digitos, 3, 8)
            ValorRetorno = ValorRetorno & "-"
            ValorRetorno = ValorRetorno & Mid(CUIT11Digitos, 11, 1)

            Return ValorRetorno
        Else
            ' Any other length yields this zeroed placeholder instead of an error.
            Return "00-00000000-0"
        End If
    End Function

    Public Function esCUITCorrecto(ByVal CUIT As String) As Boolean
        Dim valorRetorno As Boolean = True

        If CUIT.Length <> 11 Then
            valorRetorno = False
        End If

        If Not IsNumeric(CUIT) Then
            valorRetorno = False
        End If

        ' This last test overrides the earlier ones, so "" returns True while "123" returns False.
        If CUIT.Length = 0 Then
            valorRetorno = True
        End If


        Return valorRetorno

    End Function

    Public Function sinCom(ByVal cadena As String) As String
        ' Each apostrophe becomes an acute accent, so the result holds no single quote characters.
        cadena = Replace(cadena, "'", "´")
        Return cadena

    End Function

End Class
