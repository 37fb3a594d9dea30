' Holds program-wide constants and globals, and small helpers used across forms: the ODBC password
' and config.ini location for report and configuration access, key-press filters for text boxes,
' zero-padding of comprobante numbers, and a tolerance check between two amounts.
Imports System.Windows.Forms
Imports ClasesGestionQuick

Module mdlSistema
    Public Const GlobalPrimerNumeroHerramientaCargada As Long = 20708
    ''' <summary>
    ''' Starts at 0 until code elsewhere assigns an operario id.
    ''' </summary>
    Public Global_idOperario As Long = 0
    Public Global_myGrilla As DataGridView
    Public Global_FormatoDecimales As String = "0.00"
    Public GlobalDatasetItemsPedido As New DataSet
    Public GlobalPorcDescuentoPedido As Integer = 0
    Public GlobalFiltroRepuestos As String = ""


#Region "Declaracion de Variables Globales para Filtros"

    Public GlobalIDCliente As Long = 0
    Public GlobalIDHerramientaModelo As Long = 0
    Public GlobalIDCasaDeVenta As Long = 0
    Public GlobalIDRepuesto As Long = 0

#End Region

#Region "Declaracion de Funciones y Subrutinas"

    ''' <summary>
    ''' Supplies the password that mdlImpresiones puts into each report table's connection.
    ''' </summary>
    Function getPasswordODBC() As String
        Return "<ODBC_PASSWORD>"
    End Function


    Function GetArchivoConfigINI() As String
        ' config.ini is expected in the folder the executable starts from.
        Return Application.StartupPath & "\config.ini"
    End Function


    ''' <summary>
    ''' Marks single quote, slash, backslash and double quote as handled so the TextBox drops them.
    ''' Every other key is left as the caller received it, and the same event object is returned.
    ''' </summary>
    Function ValidarAlfaNumerico(ByVal ex As System.Windows.Forms.KeyPressEventArgs) As System.Windows.Forms.KeyPressEventArgs

        Select Case ex.KeyChar
            Case ("'")
                ex.Handled = True
            Case ("/")
                ex.Handled = True
            Case ("\")
                ex.Handled = True
            Case ("""")
                ex.Handled = True
            Case Else

        End Select

        Return ex

    End Function

    ''' <summary>
    ''' Digit keys 0 to 9 and backspace get Handled = False. Any key not listed is marked handled
    ''' and therefore discarded.
    ''' </summary>
    Function ValidarNumerico(ByVal ex As System.Windows.Forms.KeyPressEventArgs) As System.Windows.Forms.KeyPressEventArgs

        Select Case ex.KeyChar

            Case ChrW(Keys.Delete)
                ex.Handled = False
            Case ChrW(Keys.Back)
                ex.Handled = False

            Case ChrW(Keys.D0) : ex.Handled = False
            Case ChrW(Keys.D1) : ex.Handled = False
            Case ChrW(Keys.D2) : ex.Handled = False
            Case ChrW(Keys.D3) : ex.Handled = False
            Case ChrW(Keys.D4) : ex.Handled = False
            Case ChrW(Keys.D5) : ex.Handled = False
            Case ChrW(Keys.D6) : ex.Handled = False
            Case ChrW(Keys.D7) : ex.Handled = False
            Case ChrW(Keys.D8) : ex.Handled = False
            Case ChrW(Keys.D9) : ex.Handled = False

            Case Else
                ex.Handled = True
        End Select

        Return ex

    End Function

    ''' <summary>
    ''' Left-pads a numeric branch number with zeros to four characters, so "12" becomes "0012".
    ''' Longer values are returned unchanged, and any non-numeric input yields "0001".
    ''' </summary>
    Function getNroSucComprobante(ByVal nro_suc As String) As String
        If clsUtilidades.esNumero(nro_suc) Then
            If nro_suc.Length < 4 Then
                Do
                    nro_suc = "0" & nro_suc
                Loop While (nro_suc.Length < 4)
            End If
            Return nro_suc
        Else
            Return "0001"
        End If
    End Function

    ''' <summary>
    ''' Same padding as getNroSucComprobante but to eight characters, so "345" becomes "00000345".
    ''' Non-numeric input yields "00000001".
    ''' </summary>
    Function getNroComprobante(ByVal nro As String) As String
        If clsUtilidades.esNumero(nro) Then
            If nro.Length < 8 Then
                Do
                    nro = "0" & nro
                Loop While (nro.Length < 8)
            End If
            Return nro
        Else
            Return "00000001"
        End If

    End Function

    ''' <summary>
    ''' Two amounts count as equal when they differ by less than 0.1. For example, 10.00 and 10.05
    ''' give True, while 10.00 and 10.25 give False.
    ''' </summary>
    Function esDiferenciaValida(ByVal imp1 As Double, ByVal imp2 As Double) As Boolean
        If Math.Abs(imp1 - imp2) < 0.1 Then
            Return True
        Else
            Return False
        End If
    End Function
 

#End Region

End Module
