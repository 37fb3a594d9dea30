Imports ClasesConexionGestionQuick
''' <summary>
''' Holds one part brand, read and written by its description. Every method assigns a new connection
''' to conPostgreSQL and closes it before returning.
''' </summary>
Public Class clsRepuesto_Marca

    Dim util As New clsUtilidades

    Dim MensajedeError As String            'Mensaje mostrado al producirse un error
    Dim query As String                     'Consultas en string

    '************** Datos de la Marca de Repuestos **************
    Dim v_id_repuesto_marca As String
    Dim v_des_repuesto_marca As String

    Public Sub nuevoRepuesto_Marca()

        ' Only the description is cleared. The id from the last getRepuesto_Marca stays, and
        ' getid_repuesto_marca keeps returning it.
        v_des_repuesto_marca = ""

    End Sub

    Public Sub guardarRepuesto_Marca()

        conPostgreSQL = New ClasesConexionGestionQuick.clsConectarPostgreSQL 'Create object for connect to postgres
        conPostgreSQL.openConection() 'open conexion


        query = "INSERT INTO repuestos_marcas "
        query = query & "(des_repuesto_marca) "
        ' Quotes are doubled so the description stays inside its literal. The duplicate checks
        ' escape the same way, so both compare the same stored text.
        query = query & "VALUES ('" & Replace(v_des_repuesto_marca, "'", "''") & "') "
        conPostgreSQL.insercion(query) 'execute query
        conPostgreSQL.closeConection() 'close connection

    End Sub

    ''' <summary>
    ''' Retorna el Mensaje de Error
    ''' </summary>
    ''' <returns></returns>
    Public Function getMensajedeError() As String
        Return MensajedeError
    End Function

    ''' <summary>
    '''  Inicializa el Mensaje de Error
    ''' </summary>
    Public Sub limpiarMensajedeError()
        MensajedeError = ""
    End Sub

    ''' <summary>
    ''' Asigna la Descripcion de la Marca de Repuestos a una variable
    ''' </summary>
    ''' <param name="des_repuesto_marca">Descripcion de la Marca de Repuestos</param>
    Public Sub setdes_repuesto_marca(ByVal des_repuesto_marca As String)
        v_des_repuesto_marca = des_repuesto_marca
    End Sub

    ''' <summary>
    ''' Actualiza la Marca
    ''' </summary>
    ''' <param name="idRepuesto_Marca">ID del Marca a Actualizar</param>
    Public Sub actualizarRepuesto_Marca(ByVal idRepuesto_Marca As Long)

        conPostgreSQL = New ClasesConexionGestionQuick.clsConectarPostgreSQL 'Create object for connect to postgres
        conPostgreSQL.openConection() 'open conexion


        query = "UPDATE repuestos_marcas "
        query = query & "SET des_repuesto_marca = '" & Replace(v_des_repuesto_marca, "'", "''") & "' "
        query = query & "WHERE (id_repuesto_marca = " & idRepuesto_Marca & ")"
        conPostgreSQL.actualizacion(query)
        conPostgreSQL.closeConection() 'close connection

    End Sub

    ''' <summary>
    ''' Retorna el ID de la Marca de Repuestos
    ''' </summary>
    ''' <returns>String</returns>
    Public Function getid_repuesto_marca() As String
        Return v_id_repuesto_marca
    End Function

    ''' <summary>
    ''' Retorna la Descripcion de la Marca de Repuestos
    ''' </summary>
    ''' <returns>String</returns>
    Public Function getdes_repuesto_marca() As String
        Return v_des_repuesto_marca
    End Function


    Public Sub getRepuesto_Marca(ByVal idRepuesto_Marca As Long)

        conPostgreSQL = New ClasesConexionGestionQuick.clsConectarPostgreSQL 'Create object for connect to postgres
        conPostgreSQL.openConection() 'este de aqui abre la conexion

        'construyo la consulta para buscar
        query = "SELECT rm.id_repuesto_marca, "
        query = query & "rm.des_repuesto_marca "
        query = query & "FROM repuestos_marcas AS rm "
        query = query & "WHERE rm.id_repuesto_marca = " & idRepuesto_Marca & " "
        conPostgreSQL.consultas(query) 'aqui consulto
        conPostgreSQL.closeConection() 'close connection

        ' These reads come after closeConection, so getCampo has to keep working once the
        ' connection is closed.
        v_id_repuesto_marca = util.obtenerValorNoNulo(conPostgreSQL.getCampo("id_repuesto_marca"))
        v_des_repuesto_marca = util.obtenerValorNoNulo(conPostgreSQL.getCampo("des_repuesto_marca"))

    End Sub

    ''' <summary>
    ''' Si hay una Marca con dicha descripcion, en la BD, devuelve True, 
    ''' En caso contrario, devuelve False
    ''' </summary>
    ''' <param name="des_repuesto_marca">Descripcion de la Marca</param>
    ''' <returns>True o False</returns>
    Public Function esRepuesto_MarcaRepetido(ByVal des_repuesto_marca As String) As Boolean

        'Creo la conexion con la Base de Datos
        conPostgreSQL = New ClasesConexionGestionQuick.clsConectarPostgreSQL 'Create object for connect to postgres
        'Abro la conexion con la Base de Datos
        conPostgreSQL.openConection()

        'Armo la consulta
        query = "SELECT * "
        query = query & "FROM repuestos_marcas "
        ' The comparison is exact text equality. In PostgreSQL, case and trailing spaces count, so
        ' Marca and MARCA are not treated as duplicates of each other.
        query = query & "WHERE (des_repuesto_marca = '" & Replace(des_repuesto_marca, "'", "''") & "')"

        'Obtengo los datos
        conPostgreSQL.consultas(query)

        If (conPostgreSQL.estaVacio()) Then
            esRepuesto_MarcaRepetido = False
        Else
            ' The message is set only when the result is True and stays until
            ' limpiarMensajedeError is called.
            MensajedeError = "Ya hay una Marca con esa descripción !!"
            esRepuesto_MarcaRepetido = True
        End If

        'Cierro la conexion con la Base de Datos
        conPostgreSQL.closeConection()

    End Function

    ''' <summary>
    ''' Si existe otra Marca con dicha Descripcion, en la BD, devuelve True, 
    ''' en caso contrario, devuelve False
    ''' </summary>
    ''' <param name="des_repuesto_marca">Descripcion de la Marca que se quiere actualizar</param>
    ''' <param name="id_repuesto_marca">ID de la Marca que se quiere actualizar</param>
    ''' <returns>True o False</returns>
    Public Function esRepuesto_MarcaRepetidoActualizar(ByVal des_repuesto_marca As String, ByVal id_repuesto_marca As Long) As Boolean

        'Creo la conexion con la Base de Datos
        conPostgreSQL = New ClasesConexionGestionQuick.clsConectarPostgreSQL 'Create object for connect to postgres
        'Abro la conexion con la Base de Datos
        conPostgreSQL.openConection()

        'Armo la consulta 
        query = "SELECT * "
        query = query & "FROM repuestos_marcas "
        query = query & "WHERE (des_repuesto_marca = '" & Replace(des_repuesto_marca, "'", "''") & "')"
        ' Leaves out the brand being edited, so saving it with its own unchanged description is
        ' not reported as a duplicate.
        query = query & "AND (id_repuesto_marca <> " & id_repuesto_marca & ") "

        'Obtengo los datos
        conPostgreSQL.consultas(query)

        If (conPostgreSQL.estaVacio()) Then
            esRepuesto_MarcaRepetidoActualizar = False
        Else
            MensajedeError = "Ya hay una Marca con esa descripción !!"
            esRepuesto_MarcaRepetidoActualizar = True
        End If

        'Cierro la conexion con la Base de Datos
        conPostgreSQL.closeConection()

    End Function

    ''' <summary>
    ''' Elimina una Marca de Repuestos
    ''' </summary>
    ''' <param name="idRepuesto_Marca">ID de la Marca</param>
    Public Sub eliminarRepuesto_Marca(ByVal idRepuesto_Marca As Long)

        conPostgreSQL = New ClasesConexionGestionQuick.clsConectarPostgreSQL 'Create object for connect to postgres
        conPostgreSQL.openConection() 'aqui abro la conexion

        'construyo la consulta para eliminar
        query = "DELETE "
        query = query & "FROM repuestos_marcas "
        ' Runs no usage or existence check of its own.
        query = query & "WHERE (id_repuesto_marca = " & idRepuesto_Marca & ")"
        conPostgreSQL.eliminacion(query) 'elimino
        conPostgreSQL.closeConection() 'close connection

    End Sub

End Class
