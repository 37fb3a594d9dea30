' Keeps one row of the ordenes_estados table in memory and moves it to and from PostgreSQL as
' hand-built SQL text. Callers set the description, then call guardarOrdenEstado or
' actualizarOrdenEstado, or load a row with getOrdenEstado or getOrdenEstadoInicial and read it
' through the getters. The two duplicate checks leave a message in MensajedeError when they find a
' match, and it stays there until limpiarMensajedeError clears it. Each database method assigns a
' new clsConectarPostgreSQL to conPostgreSQL, opens it, runs one statement and closes it.
Imports ClasesConexionGestionQuick

Public Class clsOrden_Estado

#Region "Atributos de la clase"
    '    Estructura de la clase Ordenes_Estados (Estados de las Oredenes)
    '
    '    Variables de proposito general

    Private util As New clsUtilidades
    ''' <summary>
    ''' Only esOrdenEstado and esOrdenEstadoRepetidoActualizar assign a message, and neither clears
    ''' it on a miss, so an old message survives until limpiarMensajedeError runs.
    ''' </summary>
    Private MensajedeError As String

    Private query As String

    '   Atributos de la tabla Ordenes_Estados
    Private v_id_orden_estado As String
    ''' <summary>
    ''' The description is the only column this object writes. The insert lets the table supply the
    ''' id, and the update takes the id as a parameter.
    ''' </summary>
    Private v_des_orden_estado As String


#End Region


#Region "Creacion y manejo de objetos"
    '####################################################################
    '
    '   Inicialización de variables cuando se crea el objeto
    '
    '####################################################################
    Public Sub New()
    End Sub


    ''' <summary>
    ''' Blanks both fields, so an object reused for a new state carries no id or description from an
    ''' earlier load.
    ''' </summary>
    Public Sub nuevoOrdenEstado()
        '   Inicializa las variables de la tabla Ordenes_Estados
        v_id_orden_estado = ""
        v_des_orden_estado = ""

    End Sub

#End Region


#Region "Acceso a la Base de DAtos"

#Region "Insert"

    ''' <summary>
    ''' The insert does not read back the new id, so v_id_orden_estado keeps whatever it held before
    ''' the call.
    ''' </summary>
    Public Sub guardarOrdenEstado()
        conPostgreSQL = New clsConectarPostgreSQL
        conPostgreSQL.openConection()

        query = "INSERT INTO ordenes_estados "
        query = query + "(des_orden_estado) "
        ' Doubling single quotes keeps the text inside the SQL literal, so Cliente's is sent as
        ' 'Cliente''s'.
        query = query + "VALUES ('" & Replace(v_des_orden_estado, "'", "''") & "') "
        conPostgreSQL.insercion(query)
        conPostgreSQL.closeConection()
    End Sub

#End Region

#Region "Errores"

    Public Function getMensajedeError() As String
        Return MensajedeError
    End Function

    Public Sub limpiarMensajedeError()
        MensajedeError = ""
    End Sub

#End Region

#Region "Setear la clase"

    Public Sub setdes_orden_estado(ByVal des_orden_estado As String)
        Me.v_des_orden_estado = des_orden_estado
    End Sub

#End Region

#Region "Update"

    ''' <summary>
    ''' Overwrites the description of the row with this id. If no row has that id, nothing changes.
    ''' </summary>
    Public Sub actualizarOrdenEstado(ByVal idOrdenEstado As Long)
        conPostgreSQL = New clsConectarPostgreSQL
        conPostgreSQL.openConection()

        query = "UPDATE ordenes_estados "
        query = query + "SET des_orden_estado = '" & Replace(v_des_orden_estado, "'", "''") & "' "
        query = query + "WHERE (id_orden_estado = " & idOrdenEstado & ")"
        conPostgreSQL.actualizacion(query)
        conPostgreSQL.closeConection()
    End Sub

#End Region


#Region "Selects"

    Public Function getid_orden_estado() As String
        Return v_id_orden_estado
    End Function

    Public Function getdes_orden_estado() As String
        Return v_des_orden_estado
    End Function

    ''' <summary>
    ''' The fields are read after closeConection, from the result that consultas left in
    ''' conPostgreSQL. Both fields are overwritten.
    ''' </summary>
    Public Sub getOrdenEstado(ByVal idOrdenEstado As Long)

        conPostgreSQL = New clsConectarPostgreSQL
        conPostgreSQL.openConection()

        query = "SELECT oa.id_orden_estado, "
        query = query + "oa.des_orden_estado "
        query = query + "FROM ordenes_estados oa "
        query = query + "WHERE oa.id_orden_estado = " & idOrdenEstado & " "
        conPostgreSQL.consultas(query)
        conPostgreSQL.closeConection()

        v_id_orden_estado = util.obtenerValorNoNulo(conPostgreSQL.getCampo("id_orden_estado"))
        v_des_orden_estado = util.obtenerValorNoNulo(conPostgreSQL.getCampo("des_orden_estado"))
    End Sub

    ''' <summary>
    ''' Loads the state flagged inicial = 'TRUE', using the same read-after-close steps as
    ''' getOrdenEstado.
    ''' </summary>
    Public Sub getOrdenEstadoInicial()

        conPostgreSQL = New clsConectarPostgreSQL
        conPostgreSQL.openConection()

        query = "SELECT oa.id_orden_estado, "
        query = query + "oa.des_orden_estado "
        query = query + "FROM ordenes_estados oa "
        query = query + "WHERE oa.inicial = 'TRUE' "
        conPostgreSQL.consultas(query)
        conPostgreSQL.closeConection()

        v_id_orden_estado = util.obtenerValorNoNulo(conPostgreSQL.getCampo("id_orden_estado"))
        v_des_orden_estado = util.obtenerValorNoNulo(conPostgreSQL.getCampo("des_orden_estado"))
    End Sub

    ''' <summary>
    ''' Returns True only when a row has exactly this description and is flagged final. Unlike the
    ''' duplicate checks, it sets no message.
    ''' </summary>
    Public Function esOrdenEstadoFinal(ByVal des_orden_estado As String) As Boolean

        conPostgreSQL = New clsConectarPostgreSQL
        conPostgreSQL.openConection()

        query = "SELECT * "
        query = query + "FROM ordenes_estados AS oe "
        query = query + "WHERE (oe.des_orden_estado = '" & Replace(des_orden_estado, "'", "''") & "')"
        query = query + "AND oe.final = 'TRUE' "
        conPostgreSQL.consultas(query)
        If conPostgreSQL.estaVacio() Then
            esOrdenEstadoFinal = False
        Else
            esOrdenEstadoFinal = True
        End If
        conPostgreSQL.closeConection()
    End Function

    ''' <summary>
    ''' Any row with the same description makes this True and stores the message that
    ''' getMensajedeError returns.
    ''' </summary>
    Public Function esOrdenEstado(ByVal des_orden_estado As String) As Boolean

        conPostgreSQL = New clsConectarPostgreSQL
        conPostgreSQL.openConection()

        query = "SELECT * "
        query = query + "FROM ordenes_estados "
        query = query + "WHERE (des_orden_estado = '" & Replace(des_orden_estado, "'", "''") & "')"
        conPostgreSQL.consultas(query)
        If conPostgreSQL.estaVacio() Then
            esOrdenEstado = False
        Else
            MensajedeError = "El estado ya está cargado !!"
            esOrdenEstado = True
        End If
        conPostgreSQL.closeConection()
    End Function

    ''' <summary>
    ''' The id &lt;&gt; filter leaves out the row being edited. Saving state 4 with its own
    ''' unchanged description returns False, while a match on any other id returns True and sets the
    ''' message.
    ''' </summary>
    Public Function esOrdenEstadoRepetidoActualizar(ByVal des_orden_estado As String, ByVal idOrdenEstado As Long) As Boolean

        conPostgreSQL = New clsConectarPostgreSQL
        conPostgreSQL.openConection()

        query = "SELECT * "
        query = query + "FROM ordenes_estados "
        query = query + "WHERE (des_orden_estado = '" & Replace(des_orden_estado, "'", "''") & "') "
        query = query + "AND (id_orden_estado <> " & idOrdenEstado & ") "

        conPostgreSQL.consultas(query)
        If conPostgreSQL.estaVacio() Then
            esOrdenEstadoRepetidoActualizar = False
        Else
            MensajedeError = "El estado ya está cargado !!"
            esOrdenEstadoRepetidoActualizar = True
        End If
        conPostgreSQL.closeConection()
    End Function


#End Region


#Region "Deletes"

    ''' <summary>
    ''' Deletes only the state row. Links in ordenes_estados_x_ordenes are removed separately by
    ''' clsOrden_Estado_x_Orden.eliminarOrdenesEstados_x_OrdenEstado.
    ''' </summary>
    Public Sub eliminarOrdenEstado(ByVal idOrdenEstado As Long)

        conPostgreSQL = New clsConectarPostgreSQL
        conPostgreSQL.openConection()

        query = "DELETE "
        query = query + "FROM ordenes_estados "
        query = query + "WHERE (id_orden_estado = " & idOrdenEstado & ") "
        conPostgreSQL.eliminacion(query)
        conPostgreSQL.closeConection()
    End Sub

#End Region

#End Region


End Class
