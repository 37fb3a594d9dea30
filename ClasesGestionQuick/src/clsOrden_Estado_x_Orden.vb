' Keeps one row of ordenes_estados_x_ordenes, which links an order, an operator, an order state
' and a service type with a timestamp. Values come in through the setters and are stored as
' strings. The ids are converted with CLng only when guardarOrdenEstado_x_Orden builds the INSERT.
' getOrdenEstado_x_Orden loads a row by its own id, and existeOrdenEstado_x_Orden loads a row that
' matches a state id. Like the other classes, each database method opens a new conPostgreSQL for a
' single statement and then closes it.
Imports ClasesConexionGestionQuick

Public Class clsOrden_Estado_x_Orden

#Region "Atributos de la clase"
    '    Estructura de la clase Ordenes_Estados_X_Ordenes (Relacion entre estados y ordenes)
    '
    '    Variables de proposito general

    Private util As New clsUtilidades
    Private MensajedeError As String

    Private query As String

    '   Atributos de la tabla Ordenes_Estados_X_Ordenes
    Private v_id_orden_estado_x_orden As String
    Private v_fk_id_orden As String
    Private v_fk_id_operario As String
    Private v_fk_id_orden_estado As String
    Private v_fk_id_orden_tipo_de_servicio As String
    ''' <summary>
    ''' Holds yyyy-MM-dd HH:mm text when set through setfec_orden_estado_x_orden. A loaded row keeps
    ''' the text exactly as getCampo returned it.
    ''' </summary>
    Private v_fec_orden_estado_x_orden As String


#End Region


#Region "Creacion y manejo de objetos"
    '####################################################################
    '
    '   Creación de objetos
    '
    '####################################################################
    Public Sub New()
    End Sub


    ''' <summary>
    ''' Blanks all six fields. Saving right after this throws, because CLng rejects the empty ids.
    ''' </summary>
    Public Sub nuevoOrdenEstado_x_Orden()
        '   Inicializa las variables de la tabla Ordenes_Estados_X_Ordenes
        v_id_orden_estado_x_orden = ""
        v_fk_id_orden = ""
        v_fk_id_orden_estado = ""
        v_fec_orden_estado_x_orden = ""
        v_fk_id_operario = ""
        v_fk_id_orden_tipo_de_servicio = ""

    End Sub

#End Region


#Region "Acceso a la Base de Datos"

#Region "Inserts"

    ''' <summary>
    ''' The table supplies id_orden_estado_x_orden, and this method leaves v_id_orden_estado_x_orden
    ''' unchanged. The Finally also closes the connection when insercion itself throws.
    ''' </summary>
    Public Sub guardarOrdenEstado_x_Orden()
        conPostgreSQL = New clsConectarPostgreSQL
        conPostgreSQL.openConection()
        Try

        query = "INSERT INTO ordenes_estados_x_ordenes "
        query = query + "(fk_id_orden, "
        query = query + "fk_id_operario, "
        query = query + "fec_orden_estado_x_orden, "
        query = query + "fk_id_orden_tipo_de_servicio, "
        query = query + "fk_id_orden_estado) "
        ' CLng throws InvalidCastException on an empty or non-numeric id. In that case no query is
        ' built, and the opened connection is still closed before the exception leaves this method.
        query = query + "VALUES (" & CLng(v_fk_id_orden) & ", "
        query = query + "" & CLng(v_fk_id_operario) & ", "
        ' The timestamp is sent as a quoted literal in the text the setter produced.
        query = query + "'" & v_fec_orden_estado_x_orden & "', "
        query = query + "" & CLng(v_fk_id_orden_tipo_de_servicio) & ", "
        query = query + "" & CLng(v_fk_id_orden_estado) & ") "

        conPostgreSQL.insercion(query)
        Finally
        conPostgreSQL.closeConection()
        End Try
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

#Region "Setear"

    Public Sub setfk_id_orden(ByVal fk_id_orden As String)
        Me.v_fk_id_orden = fk_id_orden
    End Sub

    Public Sub setfk_id_orden_estado(ByVal fk_id_orden_estado As String)
        Me.v_fk_id_orden_estado = fk_id_orden_estado
    End Sub

    Public Sub setfk_id_operario(ByVal fk_id_operario As String)
        Me.v_fk_id_operario = fk_id_operario
    End Sub

    ''' <summary>
    ''' CDate parses the input with the current culture and throws on text it cannot read, leaving
    ''' the field as it was. The value is then written with a 24-hour clock and without seconds, so
    ''' 14:30:59 is stored as 14:30.
    ''' </summary>
    Public Sub setfec_orden_estado_x_orden(ByVal fec_orden_estado_x_orden As String)
        Me.v_fec_orden_estado_x_orden = Format(CDate(fec_orden_estado_x_orden), "yyyy-MM-dd HH:mm")
    End Sub

    Public Sub setfk_id_orden_tipo_de_servicio(ByVal fk_id_orden_tipo_de_servicio As String)
        Me.v_fk_id_orden_tipo_de_servicio = fk_id_orden_tipo_de_servicio
    End Sub

#End Region


#Region "Selects"

    Public Function getid_orden_estado_x_orden() As String
        Return v_id_orden_estado_x_orden
    End Function

    Public Function getfk_id_orden() As String
        Return v_fk_id_orden
    End Function

    Public Function getfk_id_orden_estado() As String
        Return v_fk_id_orden_estado
    End Function

    Public Function getfk_id_operario() As String
        Return v_fk_id_operario
    End Function

    Public Function getfec_orden_estado_x_orden() As String
        Return v_fec_orden_estado_x_orden
    End Function

    Public Function getfk_id_orden_tipo_de_servicio() As String
        Return v_fk_id_orden_tipo_de_servicio
    End Function

    ''' <summary>
    ''' Overwrites all six fields. They are read after closeConection, from the result that
    ''' consultas left in conPostgreSQL.
    ''' </summary>
    Public Sub getOrdenEstado_x_Orden(ByVal idOrdenEstado_x_Orden As Long)

        conPostgreSQL = New clsConectarPostgreSQL
        conPostgreSQL.openConection()

        query = "SELECT id_orden_estado_x_orden, "
        query = query + "fk_id_orden, "
        query = query + "fk_id_operario, "
        query = query + "fk_id_orden_estado, "
        query = query + "fk_id_orden_tipo_de_servicio, "
        query = query + "fec_orden_estado_x_orden "
        query = query + "FROM ordenes_estados_x_ordenes "
        query = query + "WHERE id_orden_estado_x_orden = " & idOrdenEstado_x_Orden & " "
        conPostgreSQL.consultas(query)
        conPostgreSQL.closeConection()

        v_id_orden_estado_x_orden = util.obtenerValorNoNulo(conPostgreSQL.getCampo("id_orden_estado_x_orden"))
        v_fk_id_orden = util.obtenerValorNoNulo(conPostgreSQL.getCampo("fk_id_orden"))
        v_fk_id_orden_estado = util.obtenerValorNoNulo(conPostgreSQL.getCampo("fk_id_orden_estado"))
        v_fk_id_operario = util.obtenerValorNoNulo(conPostgreSQL.getCampo("fk_id_operario"))
        v_fk_id_orden_tipo_de_servicio = util.obtenerValorNoNulo(conPostgreSQL.getCampo("fk_id_orden_tipo_de_servicio"))
        v_fec_orden_estado_x_orden = util.obtenerValorNoNulo(conPostgreSQL.getCampo("fec_orden_estado_x_orden"))

    End Sub

    ''' <summary>
    ''' The parameter is compared with fk_id_orden_estado, not with the link id. The method returns
    ''' True if any link uses that state and copies the returned row into the fields. On False the
    ''' fields keep their earlier values. Here the values are read before the connection is closed.
    ''' </summary>
    Public Function existeOrdenEstado_x_Orden(ByVal idOrdenEstado As Long) As Boolean
        conPostgreSQL = New clsConectarPostgreSQL
        conPostgreSQL.openConection()

        query = "SELECT id_orden_estado_x_orden, "
        query = query + "fk_id_orden, "
        query = query + "fk_id_operario, "
        query = query + "fk_id_orden_estado, "
        query = query + "fk_id_orden_tipo_de_servicio, "
        query = query + "fec_orden_estado_x_orden "
        query = query + "FROM ordenes_estados_x_ordenes "
        query = query + "WHERE fk_id_orden_estado = " & idOrdenEstado & " "
        conPostgreSQL.consultas(query)
        If conPostgreSQL.estaVacio() Then
            existeOrdenEstado_x_Orden = False
        Else
            v_id_orden_estado_x_orden = util.obtenerValorNoNulo(conPostgreSQL.getCampo("id_orden_estado_x_orden"))
            v_fk_id_orden = util.obtenerValorNoNulo(conPostgreSQL.getCampo("fk_id_orden"))
            v_fk_id_orden_estado = util.obtenerValorNoNulo(conPostgreSQL.getCampo("fk_id_orden_estado"))
            v_fk_id_operario = util.obtenerValorNoNulo(conPostgreSQL.getCampo("fk_id_operario"))
            v_fk_id_orden_tipo_de_servicio = util.obtenerValorNoNulo(conPostgreSQL.getCampo("fk_id_orden_tipo_de_servicio"))
            v_fec_orden_estado_x_orden = util.obtenerValorNoNulo(conPostgreSQL.getCampo("fec_orden_estado_x_orden"))
            existeOrdenEstado_x_Orden = True
        End If
        conPostgreSQL.closeConection()

    End Function

#End Region


#Region "Updates"
#End Region

#Region "Deletes"

    ''' <summary>
    ''' Removes every link that points to the given state, whichever orders they belong to. A state
    ''' with no links deletes nothing.
    ''' </summary>
    Public Sub eliminarOrdenesEstados_x_OrdenEstado(ByVal idOrdenEstado As Long)
        conPostgreSQL = New clsConectarPostgreSQL
        conPostgreSQL.openConection()

        query = "DELETE "
        query = query + "FROM ordenes_estados_x_ordenes  "
        query = query + "WHERE (fk_id_orden_estado = " & idOrdenEstado & ")"

        conPostgreSQL.eliminacion(query)
        conPostgreSQL.closeConection()
    End Sub

#End Region


#End Region


End Class
