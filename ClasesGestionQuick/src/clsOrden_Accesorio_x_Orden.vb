' Manages rows of ordenes_accesorios_x_ordenes, each of which links one order to one accessory. A
' caller sets both foreign keys as text and then calls guardarOrdenAccesorio_x_Orden, which turns
' them into numbers for the insert. getOrdenAccesorio_x_Orden loads a link by its own id.
' existeOrdenAccesorio_x_Orden checks whether any order uses a given accessory and loads the link
' fields when one does. eliminarOrdenAccesorio_x_Orden removes every link of one order. Each
' database method opens its own connection in conPostgreSQL and closes it at the end.
Imports ClasesConexionGestionQuick

Public Class clsOrden_Accesorio_x_Orden
    ''' <summary>
    ''' Used to pass each value read from the database through obtenerValorNoNulo.
    ''' </summary>
    Private util As New clsUtilidades

    ''' <summary>
    ''' Only existeOrdenAccesorio_x_Orden sets this, when it finds a link. It keeps its text until
    ''' limpiarMensajedeError is called.
    ''' </summary>
    Private MensajedeError As String
    Private query As String
    '---------------------------
    'Variables de la Base de Datos
    '---------------------------
    Private v_id_orden_accesorio_x_orden As String
    Private v_fk_id_orden As String
    ''' <summary>
    ''' The foreign keys are stored as strings and converted with CLng only when saving.
    ''' </summary>
    Private v_fk_id_orden_accesorio As String


    '---------------------------------------------------------
    'Constructor
    '---------------------------------------------------------

    Public Sub New()
    End Sub


    '********************************************************************************************************************
    ' -------------------------------------------------------
    ' Nuevo OrdenAccesorio_x_Orden
    ' -------------------------------------------------------
    Public Sub nuevoOrdenAccesorio_x_Orden()
        ' Clears all three link fields so a new link can be built. It does not touch the database.
        v_id_orden_accesorio_x_orden = ""
        v_fk_id_orden = ""
        v_fk_id_orden_accesorio = ""
    End Sub

    '********************************************************************************************************************
    ' -------------------------------------------------------
    ' Guardar OrdenAccesorio_x_Orden
    ' -------------------------------------------------------
    Public Sub guardarOrdenAccesorio_x_Orden()
        conPostgreSQL = New clsConectarPostgreSQL
        conPostgreSQL.openConection()

        'Inserto la nueva relacion
        query = "INSERT INTO ordenes_accesorios_x_ordenes "
        query &= "(fk_id_orden, "
        query &= "fk_id_orden_accesorio) "
        ' CLng throws InvalidCastException on an empty or non-numeric string, so both setters must
        ' receive numeric text before saving. For example, "12" and "7" produce VALUES (12, 7).
        query &= "VALUES (" & CLng(v_fk_id_orden) & ", "
        query &= "" & CLng(v_fk_id_orden_accesorio) & ") "

        ' The id the table gives the new link is not read back, so v_id_orden_accesorio_x_orden
        ' does not change.
        conPostgreSQL.insercion(query)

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
    ' Set fk_id_orden
    ' -------------------------------------------------------
    Public Sub setfk_id_orden(ByVal fk_id_orden As String)
        ' Only stores the value. It is checked nowhere until CLng runs in
        ' guardarOrdenAccesorio_x_Orden.
        v_fk_id_orden = fk_id_orden
    End Sub

    '********************************************************************************************************************
    ' -------------------------------------------------------
    ' Set fk_id_orden_accesorio
    ' -------------------------------------------------------
    Public Sub setfk_id_orden_accesorio(ByVal fk_id_orden_accesorio As String)
        v_fk_id_orden_accesorio = fk_id_orden_accesorio
    End Sub

    '********************************************************************************************************************
    ' -------------------------------------------------------
    ' Get idOrdenAccesorio_x_Orden
    ' -------------------------------------------------------
    Public Function getid_orden_accesorio_x_orden() As String
        ' Only getOrdenAccesorio_x_Orden and a successful existeOrdenAccesorio_x_Orden fill this.
        ' Otherwise it holds an empty string after nuevoOrdenAccesorio_x_Orden.
        Return v_id_orden_accesorio_x_orden
    End Function

    '********************************************************************************************************************
    ' -------------------------------------------------------
    ' Get fk_id_orden
    ' -------------------------------------------------------
    Public Function getfk_id_orden() As String
        Return v_fk_id_orden
    End Function

    '********************************************************************************************************************
    ' -------------------------------------------------------
    ' Get fk_id_orden_accesorio
    ' -------------------------------------------------------
    Public Function getfk_id_orden_accesorio() As String
        Return v_fk_id_orden_accesorio
    End Function

    '********************************************************************************************************************
    ' -------------------------------------------------------
    ' Get OrdenAccesorio_x_Orden por su id
    ' -------------------------------------------------------
    Public Sub getOrdenAccesorio_x_Orden(ByVal idOrdenAccesorio_x_Orden As Long)
        'Abro la conexion
        conPostgreSQL = New clsConectarPostgreSQL
        conPostgreSQL.openConection()

        query = "SELECT id_orden_accesorio_x_orden, "
        query &= "fk_id_orden, "
        query &= "fk_id_orden_accesorio "
        query &= "FROM ordenes_accesorios_x_ordenes "
        ' Looks up one link by its own id, not by order or accessory.
        query &= "WHERE id_orden_accesorio_x_orden = " & idOrdenAccesorio_x_Orden & " "

        'Hago la consulta
        conPostgreSQL.consultas(query)

        'Cierro la conexion
        conPostgreSQL.closeConection()

        'Cargo los datos en las variables de clase
        v_id_orden_accesorio_x_orden = util.obtenerValorNoNulo(conPostgreSQL.getCampo("id_orden_accesorio_x_orden"))
        ' Read after closeConection, so this depends on conPostgreSQL keeping the query result
        ' after the connection is closed.
        v_fk_id_orden = util.obtenerValorNoNulo(conPostgreSQL.getCampo("fk_id_orden"))
        v_fk_id_orden_accesorio = util.obtenerValorNoNulo(conPostgreSQL.getCampo("fk_id_orden_accesorio"))
    End Sub

    '********************************************************************************************************************
    ' -------------------------------------------------------
    ' Controla si esta relacionado con alguna orden
    ' -------------------------------------------------------
    Public Function existeOrdenAccesorio_x_Orden(ByVal idOrdenAccesorio As Long) As Boolean
        conPostgreSQL = New clsConectarPostgreSQL
        conPostgreSQL.openConection()

        'controlo si el accesorio esta relacionado con alguna orden
        query = "SELECT id_orden_accesorio_x_orden, "
        query &= "fk_id_orden, "
        query &= "fk_id_orden_accesorio "
        query &= "FROM ordenes_accesorios_x_ordenes "
        ' Filters by accessory, not by order. The question is whether any order at all uses
        ' accessory idOrdenAccesorio.
        query &= "WHERE fk_id_orden_accesorio = " & idOrdenAccesorio & " "

        'Hago la consulta en la base
        conPostgreSQL.consultas(query)

        ' When a link exists, the three fields are overwritten with values from the result.
        ' Several orders can use the same accessory, but each field holds one value, taken from
        ' whatever row getCampo returns.
        If conPostgreSQL.estaVacio() = False Then
            MensajedeError = "El accesorio está relacionado con alguna Orden !!"
            v_id_orden_accesorio_x_orden = util.obtenerValorNoNulo(conPostgreSQL.getCampo("id_orden_accesorio_x_orden"))
            v_fk_id_orden = util.obtenerValorNoNulo(conPostgreSQL.getCampo("fk_id_orden"))
            v_fk_id_orden_accesorio = util.obtenerValorNoNulo(conPostgreSQL.getCampo("fk_id_orden_accesorio"))
            existeOrdenAccesorio_x_Orden = True
        Else
            ' When nothing is found, the fields and MensajedeError are left untouched.
            existeOrdenAccesorio_x_Orden = False
        End If

        conPostgreSQL.closeConection()
    End Function

    '********************************************************************************************************************
    ' -------------------------------------------------------
    ' eliminarOrdenAccesorio_x_Orden
    ' -------------------------------------------------------
    Public Sub eliminarOrdenAccesorio_x_Orden(ByVal idOrden As Long)
        conPostgreSQL = New clsConectarPostgreSQL
        conPostgreSQL.openConection()

        'Borro las relaciones de la orden de la base de datos
        query = "DELETE "
        query &= "FROM ordenes_accesorios_x_ordenes  "
        ' Removes every accessory link of order idOrden at once. Note the filter is on
        ' fk_id_orden, unlike existeOrdenAccesorio_x_Orden, which filters by accessory.
        query &= "WHERE (fk_id_orden = " & idOrden & ")"

        conPostgreSQL.eliminacion(query)
        conPostgreSQL.closeConection()
    End Sub

End Class
