''' <summary>
''' Holds one task of the Ordenes_Tareas table in string fields and moves it to and from PostgreSQL.
''' A caller clears the buffer with nuevaOrdenTarea and fills it through the setters. It can then
''' check esTareaRepetida or esTareaRepetidaActualizar before calling guardarOrdenTarea or
''' actualizarOrdenTarea. getOrdenTarea loads a row into the same fields, which are read back
''' through the typed getters. Every database method assigns a new connection object to
''' conPostgreSQL, opens it, runs one SQL string built by concatenation and closes it.
''' </summary>
Public Class clsOrden_Tarea
    Private util As New clsUtilidades()
    ''' <summary>
    ''' Only the two duplicate checks write a message, and only limpiarMensajedeError clears it, so
    ''' a message from an earlier failed check survives a later check that passes.
    ''' </summary>
    Private MensajedeError As String
    Private query As String
    ''' <summary>
    ''' Values are held as strings whatever the column type; the typed getters convert with CLng or
    ''' CDbl on each call, so calling them on the empty strings left by nuevaOrdenTarea raises
    ''' InvalidCastException.
    ''' </summary>
    Private v_id_orden_tarea As String
    Private v_des_orden_tarea As String
    Private v_precio_neto_orden_tarea As String
    Private v_porc_iva_orden_tarea As String

    ''' <summary>
    ''' Resets only the record buffer before a new task is entered; MensajedeError and the database
    ''' are left untouched.
    ''' </summary>
    Public Sub nuevaOrdenTarea()
        v_id_orden_tarea = ""
        v_des_orden_tarea = ""
        v_precio_neto_orden_tarea = ""
        v_porc_iva_orden_tarea = ""
    End Sub

    Public Sub guardarOrdenTarea()

        conPostgreSQL = New ClasesConexionGestionQuick.clsConectarPostgreSQL
        conPostgreSQL.openConection()
        query = ""
        query = query & "INSERT INTO Ordenes_Tareas "
        query = query & "(des_orden_tarea, "
        query = query & "porc_iva_orden_tarea, "
        query = query & "precio_neto_orden_tarea) "
        ' Doubling single quotes keeps the description inside the SQL literal, for example it's is
        ' written as 'it''s'.
        query = query & "VALUES ('" & Replace(v_des_orden_tarea, "'", "''") & "', "
        ' CDbl parses with the current culture, and ToString(InvariantCulture) writes a dot as the
        ' decimal separator, so "10,5" under a comma-decimal culture reaches SQL as 10.5; an empty
        ' or non-numeric string throws here, after the connection was opened and before any
        ' statement runs.
        query = query & "" & CDbl(v_porc_iva_orden_tarea).ToString(System.Globalization.CultureInfo.InvariantCulture) & ", "
        query = query & "" & CDbl(v_precio_neto_orden_tarea).ToString(System.Globalization.CultureInfo.InvariantCulture) & ") "
        conPostgreSQL.insercion(query)
        conPostgreSQL.closeConection()

    End Sub

    Public Sub actualizarOrdenTarea(ByVal idOrdenTarea As Long)

        conPostgreSQL = New ClasesConexionGestionQuick.clsConectarPostgreSQL
        conPostgreSQL.openConection()
        query = ""
        query = query & "UPDATE Ordenes_Tareas "
        query = query & "SET des_orden_tarea = '" & Replace(v_des_orden_tarea, "'", "''") & "', "
        query = query & "porc_iva_orden_tarea = " & CDbl(v_porc_iva_orden_tarea).ToString(System.Globalization.CultureInfo.InvariantCulture) & ", "
        query = query & "precio_neto_orden_tarea = " & CDbl(v_precio_neto_orden_tarea).ToString(System.Globalization.CultureInfo.InvariantCulture) & " "
        ' The row is chosen by the parameter, not by v_id_orden_tarea, and id_orden_tarea itself
        ' is never rewritten.
        query = query & "WHERE (id_orden_tarea = " & idOrdenTarea & ")"
        conPostgreSQL.actualizacion(query)
        conPostgreSQL.closeConection()

    End Sub

    Public Function getMensajedeError() As String
        Return MensajedeError
    End Function

    Public Sub limpiarMensajedeError()
        MensajedeError = ""
    End Sub

    Public Sub setprecio_neto_orden_tarea(ByVal precio_neto_orden_tarea As String)
        v_precio_neto_orden_tarea = precio_neto_orden_tarea
    End Sub

    Public Sub setdes_orden_tarea(ByVal des_orden_tarea As String)
        v_des_orden_tarea = des_orden_tarea
    End Sub

    Public Sub setporc_iva_orden_tarea(ByVal porc_iva_orden_tarea As String)
        v_porc_iva_orden_tarea = porc_iva_orden_tarea
    End Sub

    Public Sub getOrdenTarea(ByVal id_orden_tarea As Long)

        conPostgreSQL = New ClasesConexionGestionQuick.clsConectarPostgreSQL
        conPostgreSQL.openConection()
        query = ""
        query = query & "SELECT ot.id_orden_tarea, "
        query = query & "ot.des_orden_tarea, "
        query = query & "ot.porc_iva_orden_tarea, "
        query = query & "ot.precio_neto_orden_tarea "
        query = query & "FROM Ordenes_Tareas AS ot "
        query = query & "WHERE ot.id_orden_tarea = " & id_orden_tarea & " "
        conPostgreSQL.consultas(query)
        conPostgreSQL.closeConection()

        ' All four fields are overwritten from the query result after the connection is closed, so
        ' anything set earlier through the setters is replaced.
        v_id_orden_tarea = util.obtenerNumeroNoNulo(conPostgreSQL.getCampo("id_orden_tarea"))
        v_des_orden_tarea = util.obtenerValorNoNulo(conPostgreSQL.getCampo("des_orden_tarea"))
        v_precio_neto_orden_tarea = util.obtenerValorNoNulo(conPostgreSQL.getCampo("precio_neto_orden_tarea"))
        v_porc_iva_orden_tarea = util.obtenerValorNoNulo(conPostgreSQL.getCampo("porc_iva_orden_tarea"))

    End Sub

    Public Function getid_orden_tarea() As Long
        Return CLng(v_id_orden_tarea)
    End Function

    Public Function getprecio_neto_orden_tarea() As Double
        Return CDbl(v_precio_neto_orden_tarea)
    End Function

    Public Function getdes_orden_tarea() As String
        Return v_des_orden_tarea
    End Function

    Public Function getporc_iva_orden_tarea() As Double
        Return CDbl(v_porc_iva_orden_tarea)
    End Function

    ''' <summary>
    ''' Deletes by id only; an id with no matching row removes nothing.
    ''' </summary>
    Public Sub eliminarOrdenTarea(ByVal idOrdenTarea As Long)

        conPostgreSQL = New ClasesConexionGestionQuick.clsConectarPostgreSQL
        conPostgreSQL.openConection()
        query = ""
        query = query & "DELETE "
        query = query & "FROM Ordenes_Tareas "
        query = query & "WHERE (id_orden_tarea = " & idOrdenTarea & ") "
        conPostgreSQL.eliminacion(query)
        conPostgreSQL.closeConection()

    End Sub

    ''' <summary>
    ''' Compares the description exactly; on any match it sets MensajedeError and returns True, and
    ''' on no match it returns False without clearing an older message. Meant to run before
    ''' guardarOrdenTarea.
    ''' </summary>
    Public Function esTareaRepetida(ByVal des As String) As Boolean

        conPostgreSQL = New ClasesConexionGestionQuick.clsConectarPostgreSQL
        conPostgreSQL.openConection()
        query = ""
        query = query & "SELECT * "
        query = query & "FROM Ordenes_Tareas "
        query = query & "WHERE (des_orden_tarea = '" & Replace(des, "'", "''") & "')"
        conPostgreSQL.consultas(query)
        If conPostgreSQL.estaVacio() Then
            esTareaRepetida = False
        Else
            MensajedeError = "La Tarea que intenta ingresar ya se encuentra cargada !!"
            esTareaRepetida = True
        End If
        conPostgreSQL.closeConection()

    End Function

    ''' <summary>
    ''' Variant for edits: the row being edited is excluded by id, so saving task 5 with its own
    ''' unchanged description returns False, while a description already used by task 8 returns
    ''' True.
    ''' </summary>
    Public Function esTareaRepetidaActualizar(ByVal des As String, ByVal idOrdenTarea As Long) As Boolean

        conPostgreSQL = New ClasesConexionGestionQuick.clsConectarPostgreSQL
        conPostgreSQL.openConection()
        query = ""
        query = query & "SELECT * "
        query = query & "FROM ordenes_tareas "
        query = query & "WHERE ((des_orden_tarea = '" & Replace(des, "'", "''") & "') "
        query = query & "AND (id_orden_tarea <> " & idOrdenTarea & ")) "
        conPostgreSQL.consultas(query)
        If conPostgreSQL.estaVacio() Then
            esTareaRepetidaActualizar = False
        Else
            MensajedeError = "La Tarea que intenta ingresar ya se encuentra cargada !!"
            esTareaRepetidaActualizar = True
        End If
        conPostgreSQL.closeConection()

    End Function

End Class
