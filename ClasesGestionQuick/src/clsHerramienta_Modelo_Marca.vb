' Manages the herramientas_modelos_marcas catalog of brand descriptions, holding one row's id and
' description as strings. Each database method replaces the shared conPostgreSQL object, opens it,
' runs one statement built by concatenation and closes it. The two repeat checks compare
' descriptions exactly and report a conflict through MensajedeError, while
' clsHerramienta_Modelo.existeMarca_en_Herramienta_Modelo tells whether models still use a marca.
Imports System.Data.Odbc

Public Class clsHerramienta_Modelo_Marca
    Dim util As New clsUtilidades()
    Dim MensajedeError As String
    Dim query As String

    Private v_id_herramienta_modelo_marca As String
    Private v_des_herramienta_modelo_marca As String

    ''' <summary>
    ''' Doubles each single quote, so 3/4' becomes 3/4'', keeping the description inside the quoted
    ''' SQL literal.
    ''' </summary>
    Private Function textoSQL(ByVal valor As String) As String
        Return Replace(valor, "'", "''")
    End Function

    ''' <summary>
    ''' Only the description is cleared; v_id_herramienta_modelo_marca keeps any value from an
    ''' earlier load.
    ''' </summary>
    Public Sub nuevoHerramienta_Modelo_Marca()
        v_des_herramienta_modelo_marca = ""
    End Sub

    ''' <summary>
    ''' Inserts only the description and lets the database assign the id; nothing is read back, so
    ''' getid_herramienta_modelo_marca does not report the new id afterwards.
    ''' </summary>
    Public Sub guardarHerramienta_Modelo_Marca()
        conPostgreSQL = New ClasesConexionGestionQuick.clsConectarPostgreSQL()
        conPostgreSQL.openConection()

        query = "INSERT INTO herramientas_modelos_marcas "
        query += "(des_herramienta_modelo_marca) "    '1
        query += "VALUES ('" & textoSQL(v_des_herramienta_modelo_marca) & "') " '1

        conPostgreSQL.insercion(query)
        conPostgreSQL.closeConection()

    End Sub

    Public Function getMensajedeError() As String
        Return MensajedeError
    End Function

    Public Sub limpiarMensajedeError()
        MensajedeError = ""
    End Sub

    Public Sub setdes_herramienta_modelo_marca(ByVal des_herramienta_modelo_marca As String)
        v_des_herramienta_modelo_marca = des_herramienta_modelo_marca
    End Sub

    ''' <summary>
    ''' Rewrites the description of the row with the given id from v_des_herramienta_modelo_marca,
    ''' the only column it touches.
    ''' </summary>
    Public Sub actualizarHerramienta_Modelo_Marca(ByVal idHerramienta_Modelo_Marca As Long)
        conPostgreSQL = New ClasesConexionGestionQuick.clsConectarPostgreSQL()
        conPostgreSQL.openConection()
        query = "UPDATE herramientas_modelos_marcas "
        query += "SET des_herramienta_modelo_marca = '" & textoSQL(v_des_herramienta_modelo_marca) & "' "
        query += "WHERE (id_herramienta_modelo_marca = " & idHerramienta_Modelo_Marca & ")"

        conPostgreSQL.actualizacion(query)
        conPostgreSQL.closeConection()
    End Sub

    Public Function getid_herramienta_modelo_marca() As String
        Return v_id_herramienta_modelo_marca
    End Function

    Public Function getdes_herramienta_modelo_marca() As String
        Return v_des_herramienta_modelo_marca
    End Function

    ''' <summary>
    ''' Loads id and description by column name, each passed through util.obtenerValorNoNulo and
    ''' stored as text.
    ''' </summary>
    Public Sub getHerramienta_Modelo_Marca(ByVal idHerramienta_Modelo_Marca As Long)

        conPostgreSQL = New ClasesConexionGestionQuick.clsConectarPostgreSQL()
        conPostgreSQL.openConection()

        query = "SELECT hmm.id_herramienta_modelo_marca, "
        query += "hmm.des_herramienta_modelo_marca "
        query += "FROM herramientas_modelos_marcas AS hmm "
        query += "WHERE hmm.id_herramienta_modelo_marca = " & idHerramienta_Modelo_Marca & " "

        conPostgreSQL.consultas(query)
        conPostgreSQL.closeConection()

        v_id_herramienta_modelo_marca = util.obtenerValorNoNulo(conPostgreSQL.getCampo("id_herramienta_modelo_marca"))
        v_des_herramienta_modelo_marca = util.obtenerValorNoNulo(conPostgreSQL.getCampo("des_herramienta_modelo_marca"))

    End Sub

    ''' <summary>
    ''' True when any marca already has exactly this description, setting MensajedeError; False
    ''' leaves the message as it was.
    ''' </summary>
    Public Function esHerramienta_Modelo_MarcaRepetido(ByVal des_herramienta_modelo_marca As String) As Boolean

        conPostgreSQL = New ClasesConexionGestionQuick.clsConectarPostgreSQL()
        conPostgreSQL.openConection()
        query = "SELECT * "
        query += "FROM herramientas_modelos_marcas "
        query += "WHERE (des_herramienta_modelo_marca = '" & textoSQL(des_herramienta_modelo_marca) & "')"

        conPostgreSQL.consultas(query)

        If conPostgreSQL.estaVacio() Then
            esHerramienta_Modelo_MarcaRepetido = False
        Else
            MensajedeError = "Ya hay una Marca con esa descripción !!"
            esHerramienta_Modelo_MarcaRepetido = True
        End If

        conPostgreSQL.closeConection()

    End Function

    ''' <summary>
    ''' Edit variant: excluding the row's own id means saving a marca with its unchanged description
    ''' returns False, while a second marca with the same text returns True.
    ''' </summary>
    Public Function esHerramienta_Modelo_MarcaRepetidoActualizar(ByVal des_herramienta_modelo_marca As String, ByVal id_herramienta_modelo_marca As Long) As Boolean

        conPostgreSQL = New ClasesConexionGestionQuick.clsConectarPostgreSQL()
        conPostgreSQL.openConection()
        query = "SELECT * "
        query += "FROM herramientas_modelos_marcas "
        query += "WHERE (des_herramienta_modelo_marca = '" & textoSQL(des_herramienta_modelo_marca) & "')"
        query += "AND (id_herramienta_modelo_marca <> " & id_herramienta_modelo_marca & ") "
        conPostgreSQL.consultas(query)

        If conPostgreSQL.estaVacio() Then
            esHerramienta_Modelo_MarcaRepetidoActualizar = False
        Else
            MensajedeError = "Ya hay una Marca con esa descripción !!"
            esHerramienta_Modelo_MarcaRepetidoActualizar = True
        End If

        conPostgreSQL.closeConection()

    End Function

    ''' <summary>
    ''' Deletes by id without first asking whether any model still references this marca.
    ''' </summary>
    Public Sub eliminarHerramienta_Modelo_Marca(ByVal idHerramienta_Modelo_Marca As Long)
        conPostgreSQL = New ClasesConexionGestionQuick.clsConectarPostgreSQL()
        conPostgreSQL.openConection()

        query = "DELETE "
        query += "FROM herramientas_modelos_marcas "
        query += "WHERE (id_herramienta_modelo_marca = " & idHerramienta_Modelo_Marca & ")"

        conPostgreSQL.eliminacion(query)
        conPostgreSQL.closeConection()
    End Sub
End Class
