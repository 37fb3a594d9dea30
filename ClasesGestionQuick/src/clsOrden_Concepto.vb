' Keeps one concept description in memory and moves it to and from the ordenes_conceptos table.
' The save, update, delete and duplicate checks follow the same steps as the accessory class, with
' one difference: guardarOrdenConcepto reads the generated id back, so getid_orden_concepto works
' right after an insert. Two lookups by id are added. The overload of getdes_orden_concepto that
' takes an id returns the stored description without changing any field. existeOrdenConcepto
' reports whether the id exists and, if it does, loads its description. Each database method opens
' a new clsConectarPostgreSQL in conPostgreSQL and closes it before returning.
Imports ClasesConexionGestionQuick

Public Class clsOrden_Concepto
    ''' <summary>
    ''' Used to pass values read from the database through obtenerValorNoNulo.
    ''' </summary>
    Private util As New clsUtilidades

    ''' <summary>
    ''' Only the two repeat checks set this, and only on a match. It is cleared only by
    ''' limpiarMensajedeError.
    ''' </summary>
    Private MensajedeError As String
    ''' <summary>
    ''' Holds only the SQL text being built. Each method restarts it with a plain assignment.
    ''' </summary>
    Private query As String
    '---------------------------
    'Variables de la Base de Datos
    '---------------------------
    Private v_id_orden_concepto As String
    ''' <summary>
    ''' Both values are kept as strings. guardarOrdenConcepto, getOrdenConcepto and
    ''' existeOrdenConcepto can each change them.
    ''' </summary>
    Private v_des_orden_concepto As String

    '---------------------------------------------------------
    'Constructor
    '---------------------------------------------------------
    Public Sub New()
    End Sub

    '********************************************************************************************************************
    ' -------------------------------------------------------
    ' Nuevo OrdenConcepto
    ' -------------------------------------------------------
    Public Sub nuevoOrdenConcepto()
        ' Clears both fields for a new concept. No database access happens here.
        v_id_orden_concepto = ""
        v_des_orden_concepto = ""
    End Sub

    '********************************************************************************************************************
    ' -------------------------------------------------------
    ' Guardar OrdenConcepto
    ' -------------------------------------------------------
    Public Sub guardarOrdenConcepto()
        ' Every call replaces conPostgreSQL with a new connection object.
        conPostgreSQL = New clsConectarPostgreSQL
        conPostgreSQL.openConection()

        'Inserto el nuevo Concepto
        query = "INSERT INTO ordenes_conceptos "
        ' Only the description is inserted. The new id is read back for getid_orden_concepto.
        query &= "(des_orden_concepto) "
        ' Single quotes are doubled so the description stays one SQL literal, for example Mano
        ' d'obra becomes 'Mano d''obra'.
        query &= "VALUES ('" & Replace(v_des_orden_concepto, "'", "''") & "') "

        ' Runs through consultas rather than insercion because the appended RETURNING clause makes
        ' the INSERT give back a row with the new id, which can then be read like a SELECT result.
        conPostgreSQL.consultas(query & "RETURNING id_orden_concepto")
        ' Read while the connection is still open. If the table gave the row id 15,
        ' getid_orden_concepto returns "15" afterwards.
        v_id_orden_concepto = conPostgreSQL.getCampo("id_orden_concepto")

        conPostgreSQL.closeConection()
    End Sub

    '********************************************************************************************************************
    ' -------------------------------------------------------
    ' Get Mensaje de Error
    ' -------------------------------------------------------
    Public Function getMensajedeError() As String
        Return MensajedeError
    End Function

    '********************************************************************************************************************
    ' -------------------------------------------------------
    ' Limpiar Mensaje de Error
    ' -------------------------------------------------------
    Public Sub limpiarMensajedeError()
        MensajedeError = ""
    End Sub


    '********************************************************************************************************************
    ' -------------------------------------------------------
    ' Set des_orden_concepto
    ' -------------------------------------------------------
    Public Sub setdes_orden_concepto(ByVal des_orden_concepto As String)
        ' Only stores the value. Both guardarOrdenConcepto and actualizarOrdenConcepto read it
        ' from here.
        v_des_orden_concepto = des_orden_concepto
    End Sub

    '********************************************************************************************************************
    ' -------------------------------------------------------
    ' Actualizar OrdenConcepto
    ' -------------------------------------------------------
    Public Sub actualizarOrdenConcepto(ByVal idOrdenConcepto As Long)
        conPostgreSQL = New clsConectarPostgreSQL
        conPostgreSQL.openConection()

        'Actualizo en la base de datos
        query = "UPDATE ordenes_conceptos "
        ' The new text comes from the field, so setdes_orden_concepto must be called before this
        ' method.
        query &= "SET des_orden_concepto = '" & Replace(v_des_orden_concepto, "'", "''") & "' "
        ' The id is a Long and is joined in as digits, for example WHERE (id_orden_concepto = 3).
        query &= "WHERE (id_orden_concepto = " & idOrdenConcepto & ")"

        conPostgreSQL.actualizacion(query)

        conPostgreSQL.closeConection()
    End Sub

    '********************************************************************************************************************
    ' -------------------------------------------------------
    ' Get idOrdenConcepto
    ' -------------------------------------------------------
    Public Function getid_orden_concepto() As String
        ' Holds the new id after guardarOrdenConcepto and the loaded id after getOrdenConcepto.
        ' existeOrdenConcepto does not change it.
        Return v_id_orden_concepto
    End Function

    '********************************************************************************************************************
    ' -------------------------------------------------------
    ' Get des_orden_concepto
    ' -------------------------------------------------------
    Public Function getdes_orden_concepto() As String
        Return v_des_orden_concepto
    End Function

    '********************************************************************************************************************
    ' -------------------------------------------------------
    ' Get de ordenes conceptos por su id
    ' -------------------------------------------------------
    Public Sub getOrdenConcepto(ByVal idOrdenConcepto As Long)
        'Abro la conexion
        conPostgreSQL = New clsConectarPostgreSQL
        conPostgreSQL.openConection()

        query = "SELECT oa.id_orden_concepto, "
        query &= "oa.des_orden_concepto "
        query &= "FROM ordenes_conceptos oa "
        ' Looks up a single concept by id and copies both columns into the fields.
        query &= "WHERE oa.id_orden_concepto = " & idOrdenConcepto & " "

        'Hago la consulta
        conPostgreSQL.consultas(query)

        'Cierro la conexion
        conPostgreSQL.closeConection()

        'Cargo los datos en las variables de clase
        v_id_orden_concepto = util.obtenerValorNoNulo(conPostgreSQL.getCampo("id_orden_concepto"))
        ' Read after closeConection, which relies on conPostgreSQL keeping the result after the
        ' connection closes.
        v_des_orden_concepto = util.obtenerValorNoNulo(conPostgreSQL.getCampo("des_orden_concepto"))
    End Sub

    '********************************************************************************************************************
    ' -------------------------------------------------------
    ' Controla si la descripcion del concepto ya está cargada
    ' -------------------------------------------------------
    Public Function esOrdenConceptoRepetido(ByVal des_orden_concepto As String) As Boolean
        conPostgreSQL = New clsConectarPostgreSQL
        conPostgreSQL.openConection()

        'en principio no está cargada esa descripcion
        esOrdenConceptoRepetido = False

        'Chequeo si existe en la base
        query = "SELECT * "
        query &= "FROM ordenes_conceptos "
        ' This is an exact match on the whole text, and it also matches the record's own row. That
        ' is why edits use esOrdenConceptoRepetidoActualizar.
        query &= "WHERE (des_orden_concepto = '" & Replace(des_orden_concepto, "'", "''") & "')"

        'Hago la consulta en la base
        conPostgreSQL.consultas(query)

        'Si está cargado devuelvo true
        If conPostgreSQL.estaVacio() = False Then
            ' Set only on a match. A False result leaves any earlier message in place.
            MensajedeError = "El concepto ya está cargado !!"
            esOrdenConceptoRepetido = True
        End If

        conPostgreSQL.closeConection()
    End Function

    '********************************************************************************************************************
    ' -------------------------------------------------------
    ' Controla si la descripcion del concepto ya está cargada, pero en la actualizacion del registro
    ' -------------------------------------------------------
    Public Function esOrdenConceptoRepetidoActualizar(ByVal des_orden_concepto As String, _
                                                      ByVal idOrdenConcepto As Long) As Boolean
        conPostgreSQL = New clsConectarPostgreSQL
        conPostgreSQL.openConection()

        'en principio no está cargada esa descripcion
        esOrdenConceptoRepetidoActualizar = False

        'Chequeo si existe en la base
        query = "SELECT * "
        query &= "FROM ordenes_conceptos "
        query &= "WHERE (des_orden_concepto = '" & Replace(des_orden_concepto, "'", "''") & "') "
        ' Skips the row being edited. Keeping "Revision" on id 3 gives False, but if id 8 also has
        ' "Revision" the result is True.
        query &= "AND (id_orden_concepto <> " & idOrdenConcepto & ") "

        'Hago la consulta en la base
        conPostgreSQL.consultas(query)

        'Si está cargado devuelvo true
        If conPostgreSQL.estaVacio() = False Then
            MensajedeError = "El concepto ya está cargado !!"
            esOrdenConceptoRepetidoActualizar = True
        End If

        conPostgreSQL.closeConection()
    End Function

    '********************************************************************************************************************
    ' -------------------------------------------------------
    ' Eliminar OrdenConcepto
    ' -------------------------------------------------------
    Public Sub eliminarOrdenConcepto(ByVal idOrdenConcepto As Long)
        conPostgreSQL = New clsConectarPostgreSQL
        conPostgreSQL.openConection()

        'Borro el concepto de la base de datos
        query = "DELETE "
        query &= "FROM ordenes_conceptos "
        ' Deletes by id without checking ordenes_conceptos_x_items, where concepts are linked to
        ' order items through fk_id_orden_concepto.
        query &= "WHERE (id_orden_concepto = " & idOrdenConcepto & ") "

        conPostgreSQL.eliminacion(query)
        conPostgreSQL.closeConection()
    End Sub


    '********************************************************************************************************************
    ' -------------------------------------------------------
    ' Get des_orden_concepto por su id
    ' -------------------------------------------------------
    Public Function getdes_orden_concepto(ByVal id_orden_concepto As Long) As String
        ' Overloads the parameterless getter of the same name. This one reads the description of
        ' the given id from the database and returns it, leaving v_des_orden_concepto unchanged.
        ' So getdes_orden_concepto(3) returns stored text, while getdes_orden_concepto() returns
        ' the field.
        conPostgreSQL = New clsConectarPostgreSQL
        conPostgreSQL.openConection()

        query = "SELECT des_orden_concepto "
        query &= "FROM ordenes_conceptos "
        query &= "WHERE (id_orden_concepto = " & id_orden_concepto & ") "

        conPostgreSQL.consultas(query)
        ' The return value is assigned before closeConection, while the result is still available.
        getdes_orden_concepto = util.obtenerValorNoNulo(conPostgreSQL.getCampo("des_orden_concepto"))

        conPostgreSQL.closeConection()
    End Function

    '********************************************************************************************************************
    ' -------------------------------------------------------
    ' Controla si existe el orden_concepto por su id
    ' -------------------------------------------------------
    Public Function existeOrdenConcepto(ByVal id_orden_concepto As Long) As Boolean
        conPostgreSQL = New clsConectarPostgreSQL
        conPostgreSQL.openConection()

        query = "SELECT id_orden_concepto, "
        query &= "des_orden_concepto "
        query &= "FROM ordenes_conceptos "
        ' Both columns are selected, but only the description is used when the row exists.
        query &= "WHERE (id_orden_concepto = " & id_orden_concepto & ") "

        conPostgreSQL.consultas(query)

        'Si está vacio devuelvo false
        If conPostgreSQL.estaVacio() = True Then
            existeOrdenConcepto = False
        Else
            ' Only v_des_orden_concepto is loaded. v_id_orden_concepto keeps its earlier value, so
            ' getid_orden_concepto may not match the id just checked.
            existeOrdenConcepto = True
            'cargo el nombre del concepto
            v_des_orden_concepto = util.obtenerValorNoNulo(conPostgreSQL.getCampo("des_orden_concepto"))
        End If

        conPostgreSQL.closeConection()
    End Function

End Class
