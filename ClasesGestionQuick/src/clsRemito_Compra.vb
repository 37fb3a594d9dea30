' Keeps one purchase delivery note in string fields and moves it to and from the Remitos_Compras
' table through the shared conPostgreSQL object. A new note is built by calling
' nuevoRemito_Compra, then the setters, then guardarRemito_Compra, which inserts the row and reads
' back its generated id. An existing note is loaded with getRemito_Compra and read with the
' getters. Each database method opens a fresh clsConectarPostgreSQL, runs one statement built by
' string concatenation, and closes it. The existe* and esPosible_* checks leave a user message in
' MensajedeError when they fail, and it stays there until limpiarMensajedeError is called.
Imports System.Data.SqlClient

Public Class clsRemito_Compra

    Dim util As New clsUtilidades
    ''' <summary>
    ''' Only existeRemito_Compra, existeRemito_Compra_Actualizar and esPosible_Anular_Remito_Compra
    ''' set this, and only when they fail. A passing check does not clear it, so a caller clears it
    ''' with limpiarMensajedeError before a new validation.
    ''' </summary>
    Dim MensajedeError As String
    ''' <summary>
    ''' Shared SQL text. Each method starts it again with a plain assignment before appending to it.
    ''' </summary>
    Dim query As String
    ' ============================================================================================
    ' variables que contienen la informacion de cada remito 
    ' ============================================================================================
    Private v_id_remito_compra As String
    ''' <summary>
    ''' When set through setfec_remito_compra this holds yyyy-MM-dd HH:mm:ss text, which is the form
    ''' placed into the INSERT literal.
    ''' </summary>
    Private v_fec_remito_compra As String
    Private v_nro_suc_remito_compra As String
    Private v_nro_remito_compra As String
    Private v_obs_remito_compra As String
    ''' <summary>
    ''' Receives 'activo' or 'anulado' from the table. guardarRemito_Compra ignores this field.
    ''' </summary>
    Private v_estado_remito_compra As String
    Private v_fk_id_proveedor As String
    ''' <summary>
    ''' Only getRemito_Compra fills this, from the joined Proveedores row. Nothing writes it back.
    ''' </summary>
    Private v_des_proveedor As String

    ' ============================================================================================
    ' inicializa las variables con valores vacios 
    ' ============================================================================================
    Public Sub nuevoRemito_Compra()
        ' Resets every field to empty text. Until the numeric fields are set again, the Long
        ' getters and guardarRemito_Compra fail with a conversion error.
        v_id_remito_compra = ""
        v_estado_remito_compra = ""
        v_des_proveedor = ""
        v_fec_remito_compra = ""
        v_nro_suc_remito_compra = ""
        v_nro_remito_compra = ""
        v_fk_id_proveedor = ""
        v_obs_remito_compra = ""
    End Sub

    ' ============================================================================================
    ' inserta un registro en la tabla remito_compra, con los datos cargado 
    ' en las vairables 
    ' ============================================================================================
    Public Sub guardarRemito_Compra()
        ' The id column is left out so the database generates it. fec and obs go in as quoted
        ' literals with single quotes doubled. The number fields go through CLng, which throws
        ' InvalidCastException for empty or non-numeric text before anything is sent.
        query = "INSERT INTO Remitos_Compras "
        query += "(fec_remito_compra, "
        query += "nro_remito_compra, "
        query += "nro_suc_remito_compra, "
        query += "obs_remito_compra, "
        query += "estado_remito_compra, "
        query += "fk_id_proveedor) "
        query += "VALUES ('" & Replace(v_fec_remito_compra, "'", "''") & "', "
        query += "" & CLng(v_nro_remito_compra) & ", "
        query += "" & CLng(v_nro_suc_remito_compra) & ", "
        query += "'" & Replace(v_obs_remito_compra, "'", "''") & "', "
        ' Every new note starts as 'activo' whatever v_estado_remito_compra holds.
        query += "'activo', "
        query += "" & CLng(v_fk_id_proveedor) & ") "

        conPostgreSQL = New ClasesConexionGestionQuick.clsConectarPostgreSQL()
        conPostgreSQL.openConection()
        ' RETURNING makes the INSERT yield the new id as a result row. It is read through
        ' getCampo, so getid_remito_compra reports the stored note right after saving.
        conPostgreSQL.consultas(query & "RETURNING id_remito_compra")
        v_id_remito_compra = conPostgreSQL.getCampo("id_remito_compra")
        conPostgreSQL.closeConection()
    End Sub

    ' ============================================================================================
    ' muestra el mensaje acutal de error que ha generado la clase dueño
    ' ============================================================================================
    Public Function getMensajedeError() As String
        Return MensajedeError
    End Function

    ' ============================================================================================
    ' limpia la variable que manja el mansaje actual de eror 
    ' ============================================================================================
    Public Sub limpiarMensajedeError()
        MensajedeError = ""
    End Sub

    ' ============================================================================================
    ' DEFINICION DE FUNCIOENS SET CLSREMITO_COMPRA
    ' ============================================================================================
    Public Sub setnro_suc_remito_compra(ByVal nro_suc_remito_compra As String)
        v_nro_suc_remito_compra = nro_suc_remito_compra
    End Sub

    Public Sub setnro_remito_compra(ByVal nro_remito_compra As String)
        v_nro_remito_compra = nro_remito_compra
    End Sub

    Public Sub setobs_remito_compra(ByVal obs_remito_compra As String)
        v_obs_remito_compra = obs_remito_compra
    End Sub

    Public Sub setfec_remito_compra(ByVal fec_remito_compra As String)
        ' CDate parses the text with the current culture and throws if it is not a date. The
        ' result is normalised to yyyy-MM-dd HH:mm:ss, so the INSERT does not depend on the
        ' client's date format.
        v_fec_remito_compra = Format(CDate(fec_remito_compra), "yyyy-MM-dd HH:mm:ss")
    End Sub

    Public Sub setfk_id_proveedor(ByVal fk_id_proveedor As String)
        v_fk_id_proveedor = fk_id_proveedor
    End Sub

    ' ============================================================================================
    ' actualiza el numero de un remito_compra_compra, junto con la serie
    ' ============================================================================================
    Public Sub actualizarNumero_Remito_Compra(ByVal id_remito_compra As Long, _
                                              ByVal nro_suc As Long, _
                                              ByVal nro As Long)
        conPostgreSQL = New ClasesConexionGestionQuick.clsConectarPostgreSQL()
        conPostgreSQL.openConection()

        ' Changes only branch and number. It pairs with existeRemito_Compra_Actualizar, which
        ' checks the same pair against other rows. The UPDATE itself checks nothing and changes no
        ' row when the id does not exist.
        query = "UPDATE Remitos_Compras "
        query += "SET nro_remito_compra = " & nro & ", "
        query += "nro_suc_remito_compra = " & nro_suc & " "
        query += "WHERE (id_remito_compra = " & id_remito_compra & ")"

        conPostgreSQL.actualizacion(query)
        conPostgreSQL.closeConection()
    End Sub
    ' ============================================================================================
    ' Anula un remito_compra_compra
    ' ============================================================================================
    Public Sub anularRemito_Compra(ByVal idRemitoCompra As Long)
        conPostgreSQL = New ClasesConexionGestionQuick.clsConectarPostgreSQL()
        conPostgreSQL.openConection()

        ' Cancelling keeps the row and only sets estado to 'anulado'. The note therefore still
        ' counts in existeRemito_Compra, getMayor_Nro_Remito and existeProveedor_en_RemitoCompra.
        query = "UPDATE Remitos_Compras "
        query += "SET estado_remito_compra = 'anulado' "
        query += "WHERE (id_remito_compra = " & idRemitoCompra & ")"

        conPostgreSQL.actualizacion(query)
        conPostgreSQL.closeConection()
    End Sub

    ' ============================================================================================
    ' obtiene los datos de un registro de la tabla remito_compra_compra y los carga en 
    ' las variables 
    ' ============================================================================================
    Public Sub getRemito_Compra(ByVal id_remito_compra As Long)
        conPostgreSQL = New ClasesConexionGestionQuick.clsConectarPostgreSQL()
        conPostgreSQL.openConection()

        ' Inner join with Proveedores on fk_id_proveedor, so a note whose supplier row is missing
        ' returns no row at all.
        query = "SELECT "
        query += "rc.id_remito_compra, "
        query += "rc.fec_remito_compra, "
        query += "rc.nro_remito_compra, "
        query += "rc.nro_suc_remito_compra, "
        query += "rc.obs_remito_compra, "
        query += "rc.fk_id_proveedor, "
        query += "rc.estado_remito_compra, "
        query += "p.des_proveedor "
        query += "FROM Remitos_Compras AS rc, "
        query += "Proveedores AS p "
        query += "WHERE rc.fk_id_proveedor = p.id_proveedor "
        query += "AND rc.id_remito_compra = " & id_remito_compra & " "

        conPostgreSQL.consultas(query)
        conPostgreSQL.closeConection()

        ' The fields are read after closing, from the same conPostgreSQL object that ran the
        ' query. The id goes through obtenerNumeroNoNulo and the rest through obtenerValorNoNulo.
        v_id_remito_compra = util.obtenerNumeroNoNulo(conPostgreSQL.getCampo("id_remito_compra"))
        v_fec_remito_compra = util.obtenerValorNoNulo(conPostgreSQL.getCampo("fec_remito_compra"))
        v_nro_suc_remito_compra = util.obtenerValorNoNulo(conPostgreSQL.getCampo("nro_suc_remito_compra"))
        v_nro_remito_compra = util.obtenerValorNoNulo(conPostgreSQL.getCampo("nro_remito_compra"))
        v_obs_remito_compra = util.obtenerValorNoNulo(conPostgreSQL.getCampo("obs_remito_compra"))
        v_fk_id_proveedor = util.obtenerValorNoNulo(conPostgreSQL.getCampo("fk_id_proveedor"))
        v_des_proveedor = util.obtenerValorNoNulo(conPostgreSQL.getCampo("des_proveedor"))
        v_estado_remito_compra = util.obtenerValorNoNulo(conPostgreSQL.getCampo("estado_remito_compra"))
    End Sub

    ' ============================================================================================
    ' DEFINICION DE FUNCIONES GET CLSREMITO_COMPRA
    ' ============================================================================================
    Public Function getid_remito_compra() As Long
        ' The String field is converted to Long on return, so it must hold numeric text. After
        ' nuevoRemito_Compra it is empty and the conversion throws.
        Return v_id_remito_compra
    End Function

    Public Function getnro_remito_compra() As Long
        Return v_nro_remito_compra
    End Function

    Public Function getnro_suc_remito_compra() As Long
        Return v_nro_suc_remito_compra
    End Function

    Public Function getfec_remito_compra() As String
        Return v_fec_remito_compra
    End Function

    Public Function getobs_remito_compra() As String
        Return v_obs_remito_compra
    End Function

    Public Function getfk_id_proveedor() As Long
        ' Uses the same implicit String-to-Long conversion as the other numeric getters.
        Return v_fk_id_proveedor
    End Function

    Public Function getdes_proveedor() As String
        Return v_des_proveedor
    End Function

    Public Function getestado_remito_compra() As String
        Return v_estado_remito_compra
    End Function

    ' ============================================================================================
    ' determina si ya existe un remito con igual numeSiguiente
    ' ============================================================================================
    Public Function existeRemito_Compra(ByVal nro_suc As Long, ByVal nro As Long) As Boolean
        conPostgreSQL = New ClasesConexionGestionQuick.clsConectarPostgreSQL()
        conPostgreSQL.openConection()

        ' Matches on branch and number regardless of estado, so an 'anulado' note still blocks its
        ' number. On a match, the first row's id replaces whatever v_id_remito_compra held.
        query = "SELECT rc.id_remito_compra "
        query += "FROM Remitos_Compras AS rc "
        query += "WHERE (rc.nro_remito_compra = " & nro & ") "
        query += "AND (rc.nro_suc_remito_compra = " & nro_suc & ") "

        conPostgreSQL.consultas(query)

        If conPostgreSQL.estaVacio() Then
            existeRemito_Compra = False
        Else
            MensajedeError = "El remito con este número ya ha sido cargado !"
            v_id_remito_compra = util.obtenerNumeroNoNulo(conPostgreSQL.getCampo("id_remito_compra"))
            existeRemito_Compra = True
        End If
        conPostgreSQL.closeConection()
    End Function

    ' ============================================================================================
    ' determina si ya existe un remito con igual numeSiguiente, que se esta actualizando
    ' ============================================================================================
    Public Function existeRemito_Compra_Actualizar(ByVal nro_suc As Long, ByVal nro As Long, ByVal idRemitoCompra As Long) As Boolean
        conPostgreSQL = New ClasesConexionGestionQuick.clsConectarPostgreSQL()
        conPostgreSQL.openConection()

        query = "SELECT rc.id_remito_compra "
        query += "FROM Remitos_Compras AS rc "
        query += "WHERE (rc.nro_remito_compra = " & nro & ") "
        query += "AND (rc.nro_suc_remito_compra = " & nro_suc & ") "
        ' Excluding the note's own id lets an edited note keep its current number. For example,
        ' note 40 holding 2-15 may be saved again as 2-15, but not as 2-16 if note 41 already has
        ' it.
        query += "AND (rc.id_remito_compra <> " & idRemitoCompra & ") "

        conPostgreSQL.consultas(query)

        If conPostgreSQL.estaVacio() Then
            existeRemito_Compra_Actualizar = False
        Else
            MensajedeError = "El remito con este número ya ha sido cargado !"
            v_id_remito_compra = util.obtenerNumeroNoNulo(conPostgreSQL.getCampo("id_remito_compra"))
            existeRemito_Compra_Actualizar = True
        End If
        conPostgreSQL.closeConection()
    End Function

    ' ============================================================================================
    ' valida si es posible anular un remito
    ' ============================================================================================
    Public Function esPosible_Anular_Remito_Compra(ByVal idRemitoCompra As Long) As Boolean
        conPostgreSQL = New ClasesConexionGestionQuick.clsConectarPostgreSQL()
        conPostgreSQL.openConection()

        query = "SELECT * "
        query += "FROM Remitos_Compras AS rc "
        query += "WHERE (rc.id_remito_compra = " & idRemitoCompra & ") "
        ' A row comes back only when the id exists and is still 'activo'. A missing id and an
        ' 'anulado' note both give False with the same message.
        query += "AND (rc.estado_remito_compra = 'activo') "

        conPostgreSQL.consultas(query)

        If conPostgreSQL.estaVacio() Then
            esPosible_Anular_Remito_Compra = False
            MensajedeError = "El remito de compra con este número ya ha sido anulado.!"
        Else
            esPosible_Anular_Remito_Compra = True
        End If
        conPostgreSQL.closeConection()
    End Function
    ' ============================================================================================
    ' elimina un remito
    ' ============================================================================================
    Public Sub eliminarRemito_Compra(ByVal id_remito_compra As Long)
        conPostgreSQL = New ClasesConexionGestionQuick.clsConectarPostgreSQL()
        conPostgreSQL.openConection()

        ' Removes the row outright, unlike anularRemito_Compra, which keeps it.
        query = "DELETE "
        query += "FROM Remitos_Compras "
        query += "WHERE (id_remito_compra = " & id_remito_compra & ") "

        conPostgreSQL.eliminacion(query)
        conPostgreSQL.closeConection()
    End Sub

    ''' <summary>
    ''' Highest number used within one branch, counting 'anulado' notes too. For example, branch 2
    ''' with numbers 3, 7 and 12 gives 12. With no rows for the branch, MAX yields NULL, which
    ''' passes through obtenerNumeroNoNulo before the implicit conversion to Long.
    ''' </summary>
    Public Function getMayor_Nro_Remito(ByVal nro_suc As Long) As Long
        conPostgreSQL = New ClasesConexionGestionQuick.clsConectarPostgreSQL()
        conPostgreSQL.openConection()

        query = "SELECT "
        query += "MAX(rc.nro_remito_compra) AS nroRemitoCompra "
        query += "FROM Remitos_Compras AS rc "
        query += "WHERE (rc.nro_suc_remito_compra = " & nro_suc & ") "

        conPostgreSQL.consultas(query)

        getMayor_Nro_Remito = util.obtenerNumeroNoNulo(conPostgreSQL.getCampo("nroRemitoCompra"))
        conPostgreSQL.closeConection()
    End Function

    ' ============================================================================================
    ' verifica si este proveedor ya esta relacionado con un remito_compra
    ' ============================================================================================
    Public Function existeProveedor_en_RemitoCompra(ByVal idProveedor As Long) As Boolean
        ' open connection
        conPostgreSQL = New ClasesConexionGestionQuick.clsConectarPostgreSQL()
        conPostgreSQL.openConection()

        ' select
        query = "SELECT rc.id_remito_compra "
        ' Any row counts, whatever its estado.
        query += "FROM Remitos_Compras AS rc "
        query += "WHERE (rc.fk_id_proveedor = " & idProveedor & ") "

        conPostgreSQL.consultas(query)

        If conPostgreSQL.estaVacio() Then
            existeProveedor_en_RemitoCompra = False
        Else
            existeProveedor_en_RemitoCompra = True
        End If

        ' closse connection
        conPostgreSQL.closeConection()
    End Function
End Class
