' Holds one supplier's data in string fields and moves it to and from the proveedores table in
' PostgreSQL. Callers fill the fields through the set methods, or blank them with nuevoProveedor.
' They then call guardarProveedor to insert a row or actualizarProveedor to update one.
' getProveedor works the other way: it loads a row joined with tipos_iva into the same fields for
' the get methods. The duplicate and existence checks report problems through MensajedeError,
' which stays set until limpiarMensajedeError is called. Every database method assigns a new
' clsConectarPostgreSQL to conPostgreSQL, which is declared outside this class, then opens it,
' builds its SQL by concatenation and closes it.
Imports System.Data.OleDb
Imports System.Data.Sql
Imports System.Data.SqlClient
Imports ClasesConexionGestionQuick
Imports ClasesConexionGestionQuick.clsConectarPostgreSQL
Imports ClasesGestionQuick.clsUtilidades

Public Class clsProveedor

    Private util As New clsUtilidades
    ''' <summary>
    ''' The check methods set MensajedeError but never clear it, so an old message remains after
    ''' later checks pass until limpiarMensajedeError runs. query holds the text of the last SQL
    ''' built.
    ''' </summary>
    Private MensajedeError, query As String
    ''' <summary>
    ''' Every column is kept as text, including the ids and the date. v_id_proveedor, v_des_tipo_iva
    ''' and v_letra_comprobante_venta are filled only by getProveedor and are not written when
    ''' saving.
    ''' </summary>
    Private v_cuit_proveedor, v_des_proveedor, v_dir_proveedor, v_barrio_proveedor, _
    v_mail_proveedor, v_cp_proveedor, v_loc_proveedor, v_prov_proveedor, _
    v_cel_proveedor, v_ib_proveedor, v_fec_ing_proveedor, v_id_proveedor, _
    v_tel_proveedor, v_fk_id_tipo_iva, v_des_tipo_iva, v_letra_comprobante_venta As String

    ''' <summary>
    ''' Doubles each single quote so the value can sit inside a '...' literal; for example, O'Neil
    ''' becomes O''Neil. No other character is changed, and the result is still concatenated into
    ''' the SQL text.
    ''' </summary>
    Private Function textoSQL(ByVal valor As String) As String
        Return Replace(valor, "'", "''")
    End Function

    ''' <summary>
    ''' Blanks the thirteen fields that guardarProveedor writes, but not the id or the two tipos_iva
    ''' fields loaded by getProveedor. v_fk_id_tipo_iva is left empty, and CLng of an empty string
    ''' throws, so setfk_id_tipo_iva must be given a number before saving.
    ''' </summary>
    Sub nuevoProveedor()
        v_cuit_proveedor = ""
        v_des_proveedor = ""
        v_dir_proveedor = ""
        v_barrio_proveedor = ""
        v_mail_proveedor = ""
        v_cp_proveedor = ""
        v_loc_proveedor = ""
        v_prov_proveedor = ""
        v_cel_proveedor = ""
        v_ib_proveedor = ""
        v_fec_ing_proveedor = ""
        v_tel_proveedor = ""
        v_fk_id_tipo_iva = ""
    End Sub

    ''' <summary>
    ''' Inserts the current field values as a new row. id_proveedor is not in the column list, so
    ''' its value comes from the database. openConection runs before the Try, so the Finally only
    ''' covers building the statement and the insert.
    ''' </summary>
    Public Sub guardarProveedor()
        conPostgreSQL = New clsConectarPostgreSQL()
        Call conPostgreSQL.openConection()
        Try

        query = "INSERT INTO proveedores "
        query = query & "(cuit_proveedor, "
        query = query & "des_proveedor, "
        query = query & "dir_proveedor, "
        query = query & "barrio_proveedor, "
        query = query & "mail_proveedor, "
        query = query & "cp_proveedor, "
        query = query & "loc_proveedor, "
        query = query & "prov_proveedor, "
        query = query & "cel_proveedor, "
        query = query & "ib_proveedor, "
        query = query & "fec_ing_proveedor, "
        query = query & "tel_proveedor, "
        query = query & "fk_id_tipo_iva) "
        ' Every text column is quoted and passed through textoSQL. The date goes in as the
        ' yyyy-MM-dd text made by setfec_ing_proveedor, or as '' when nuevoProveedor blanked it
        ' and it was not set again.
        query = query & "VALUES ('" & textoSQL(v_cuit_proveedor) & "', "
        query = query & "'" & textoSQL(v_des_proveedor) & "', "
        query = query & "'" & textoSQL(v_dir_proveedor) & "', "
        query = query & "'" & textoSQL(v_barrio_proveedor) & "', "
        query = query & "'" & textoSQL(v_mail_proveedor) & "', "
        query = query & "'" & textoSQL(v_cp_proveedor) & "', "
        query = query & "'" & textoSQL(v_loc_proveedor) & "', "
        query = query & "'" & textoSQL(v_prov_proveedor) & "', "
        query = query & "'" & textoSQL(v_cel_proveedor) & "', "
        query = query & "'" & textoSQL(v_ib_proveedor) & "', "
        query = query & "'" & textoSQL(v_fec_ing_proveedor) & "', "
        query = query & "'" & textoSQL(v_tel_proveedor) & "', "
        ' The IVA type id is written unquoted, as a number. CLng throws on empty or non-numeric
        ' text before anything reaches the database, and the Finally still closes the connection.
        query = query & "" & CLng(v_fk_id_tipo_iva) & ") "

        Call conPostgreSQL.insercion(query)

        Finally
            Call conPostgreSQL.closeConection()
        End Try
    End Sub

    Public Function getMensajedeError() As String
        Return MensajedeError
    End Function

    Public Sub limpiarMensajedeError()
        MensajedeError = ""
    End Sub

    Public Sub setcuit_proveedor(ByVal cuit_proveedor As String)
        v_cuit_proveedor = cuit_proveedor
    End Sub

    Public Sub setdes_proveedor(ByVal des_proveedor As String)
        v_des_proveedor = des_proveedor
    End Sub

    Public Sub setdir_proveedor(ByVal dir_proveedor As String)
        v_dir_proveedor = dir_proveedor
    End Sub

    Public Sub setmail_proveedor(ByVal mail_proveedor As String)
        v_mail_proveedor = mail_proveedor
    End Sub

    Public Sub setbarrio_proveedor(ByVal barrio_proveedor As String)
        v_barrio_proveedor = barrio_proveedor
    End Sub

    Public Sub setcp_proveedor(ByVal cp_proveedor As String)
        v_cp_proveedor = cp_proveedor
    End Sub

    Public Sub setloc_proveedor(ByVal loc_proveedor As String)
        v_loc_proveedor = loc_proveedor
    End Sub

    Public Sub setprov_proveedor(ByVal prov_proveedor As String)
        v_prov_proveedor = prov_proveedor
    End Sub

    Public Sub setcel_proveedor(ByVal cel_proveedor As String)
        v_cel_proveedor = cel_proveedor
    End Sub

    Public Sub setib_proveedor(ByVal ib_proveedor As String)
        v_ib_proveedor = ib_proveedor
    End Sub

    ''' <summary>
    ''' CDate parses the text using the current culture and throws on text it cannot read, including
    ''' an empty string. The stored value is always reformatted in year-month-day order, whatever
    ''' order the input used.
    ''' </summary>
    Public Sub setfec_ing_proveedor(ByVal fec_ing_proveedor As String)
        v_fec_ing_proveedor = Format(CDate(fec_ing_proveedor), "yyyy-MM-dd")
    End Sub

    Public Sub settel_proveedor(ByVal tel_proveedor As String)
        v_tel_proveedor = tel_proveedor
    End Sub

    ''' <summary>
    ''' Kept as text but must hold a whole number, because guardarProveedor and actualizarProveedor
    ''' pass it through CLng.
    ''' </summary>
    Public Sub setfk_id_tipo_iva(ByVal fk_id_tipo_iva As String)
        v_fk_id_tipo_iva = fk_id_tipo_iva
    End Sub

    ''' <summary>
    ''' Overwrites every column of the row whose id_proveedor equals idProveedor with the current
    ''' fields. To change one column, the other fields must first be filled, for example by
    ''' getProveedor, or they are written blank. If no row has that id, the UPDATE changes nothing.
    ''' </summary>
    Public Sub actualizarProveedor(ByVal idProveedor As Long)
        conPostgreSQL = New clsConectarPostgreSQL()
        Call conPostgreSQL.openConection()
        Try

        query = "UPDATE proveedores "
        query = query & "SET cuit_proveedor = '" & textoSQL(v_cuit_proveedor) & "', "
        query = query & "des_proveedor = '" & textoSQL(v_des_proveedor) & "', "
        query = query & "dir_proveedor = '" & textoSQL(v_dir_proveedor) & "', "
        query = query & "barrio_proveedor = '" & textoSQL(v_barrio_proveedor) & "', "
        query = query & "mail_proveedor = '" & textoSQL(v_mail_proveedor) & "', "
        query = query & "cp_proveedor = '" & textoSQL(v_cp_proveedor) & "', "
        query = query & "loc_proveedor = '" & textoSQL(v_loc_proveedor) & "', "
        query = query & "prov_proveedor = '" & textoSQL(v_prov_proveedor) & "', "
        query = query & "cel_proveedor = '" & textoSQL(v_cel_proveedor) & "', "
        query = query & "ib_proveedor = '" & textoSQL(v_ib_proveedor) & "', "
        query = query & "fec_ing_proveedor = '" & textoSQL(v_fec_ing_proveedor) & "', "
        query = query & "tel_proveedor = '" & textoSQL(v_tel_proveedor) & "', "
        query = query & "fk_id_tipo_iva = " & CLng(v_fk_id_tipo_iva) & " "
        ' idProveedor is a Long, so it is concatenated as plain digits without quotes.
        query = query & "WHERE (id_proveedor = " & idProveedor & ")"

        Call conPostgreSQL.actualizacion(query)

        Finally
            Call conPostgreSQL.closeConection()
        End Try
    End Sub

    ''' <summary>
    ''' Only getProveedor fills this value. After guardarProveedor it still holds whatever id was
    ''' last loaded, not the id of the new row.
    ''' </summary>
    Public Function getid_proveedor() As String
        Return v_id_proveedor
    End Function

    Public Function getdes_proveedor() As String
        Return v_des_proveedor
    End Function

    Public Function getcuit_proveedor() As String
        Return v_cuit_proveedor
    End Function

    Public Function getdir_proveedor() As String
        Return v_dir_proveedor
    End Function

    Public Function getbarrio_proveedor() As String
        Return v_barrio_proveedor
    End Function

    Public Function getmail_proveedor() As String
        Return v_mail_proveedor
    End Function

    Public Function getcp_proveedor() As String
        Return v_cp_proveedor
    End Function

    Public Function getloc_proveedor() As String
        Return v_loc_proveedor
    End Function

    Public Function getprov_proveedor() As String
        Return v_prov_proveedor
    End Function

    Public Function getcel_proveedor() As String
        Return v_cel_proveedor
    End Function

    Public Function getib_proveedor() As String
        Return v_ib_proveedor
    End Function

    Public Function getfec_ing_proveedor() As String
        Return v_fec_ing_proveedor
    End Function

    Public Function gettel_proveedor() As String
        Return v_tel_proveedor
    End Function

    Public Function getfk_id_tipo_iva() As String
        Return v_fk_id_tipo_iva
    End Function


    ''' <summary>
    ''' This and getletra_comprobante_venta come from the tipos_iva join in getProveedor. No setter
    ''' and not nuevoProveedor change them.
    ''' </summary>
    Public Function getdes_tipo_iva() As String
        Return v_des_tipo_iva
    End Function

    Public Function getletra_comprobante_venta() As String
        Return v_letra_comprobante_venta
    End Function

    ''' <summary>
    ''' Loads one supplier by id into all the fields, joining tipos_iva through fk_id_tipo_iva, so a
    ''' supplier whose IVA type has no matching row is not returned. Each value passes through
    ''' util.obtenerValorNoNulo before it is stored.
    ''' </summary>
    Public Sub getProveedor(ByVal idProveedor As Long)
        conPostgreSQL = New clsConectarPostgreSQL()
        Call conPostgreSQL.openConection()

        query = "SELECT p.id_proveedor, "
        query = query & "p.cuit_proveedor, "
        query = query & "p.des_proveedor, "
        query = query & "p.dir_proveedor, "
        query = query & "p.barrio_proveedor, "
        query = query & "p.mail_proveedor, "
        query = query & "p.cp_proveedor, "
        query = query & "p.loc_proveedor, "
        query = query & "p.prov_proveedor, "
        query = query & "p.cel_proveedor, "
        query = query & "p.ib_proveedor, "
        query = query & "p.fec_ing_proveedor, "
        query = query & "p.tel_proveedor, "
        query = query & "p.fk_id_tipo_iva, "
        query = query & "ti.des_tipo_iva, "
        query = query & "ti.letra_comprobante_venta "
        query = query & "FROM proveedores p, "
        query = query & "tipos_iva AS ti "
        query = query & "WHERE p.fk_id_tipo_iva = ti.id_tipo_iva "
        query = query & "AND p.id_proveedor = " & idProveedor & " "


        Call conPostgreSQL.consultas(query)

        ' The connection is closed before the fields are read, so every getCampo call must stay on
        ' the same conPostgreSQL instance that ran consultas. Reassigning conPostgreSQL between
        ' these steps would change what is read.
        Call conPostgreSQL.closeConection()

        v_id_proveedor = util.obtenerValorNoNulo(conPostgreSQL.getCampo("id_proveedor"))
        v_cuit_proveedor = util.obtenerValorNoNulo(conPostgreSQL.getCampo("cuit_proveedor"))
        v_des_proveedor = util.obtenerValorNoNulo(conPostgreSQL.getCampo("des_proveedor"))
        v_dir_proveedor = util.obtenerValorNoNulo(conPostgreSQL.getCampo("dir_proveedor"))
        v_barrio_proveedor = util.obtenerValorNoNulo(conPostgreSQL.getCampo("barrio_proveedor"))
        v_mail_proveedor = util.obtenerValorNoNulo(conPostgreSQL.getCampo("mail_proveedor"))
        v_cp_proveedor = util.obtenerValorNoNulo(conPostgreSQL.getCampo("cp_proveedor"))
        v_loc_proveedor = util.obtenerValorNoNulo(conPostgreSQL.getCampo("loc_Proveedor"))
        v_prov_proveedor = util.obtenerValorNoNulo(conPostgreSQL.getCampo("prov_proveedor"))
        v_cel_proveedor = util.obtenerValorNoNulo(conPostgreSQL.getCampo("cel_proveedor"))
        v_ib_proveedor = util.obtenerValorNoNulo(conPostgreSQL.getCampo("ib_proveedor"))
        v_fec_ing_proveedor = util.obtenerValorNoNulo(conPostgreSQL.getCampo("fec_ing_proveedor"))
        v_tel_proveedor = util.obtenerValorNoNulo(conPostgreSQL.getCampo("tel_proveedor"))
        v_fk_id_tipo_iva = util.obtenerValorNoNulo(conPostgreSQL.getCampo("fk_id_tipo_iva"))
        v_des_tipo_iva = util.obtenerValorNoNulo(conPostgreSQL.getCampo("des_tipo_iva"))
        v_letra_comprobante_venta = util.obtenerValorNoNulo(conPostgreSQL.getCampo("letra_comprobante_venta"))

    End Sub

    ''' <summary>
    ''' Returns True only when a supplier already has exactly this name and exactly this telephone;
    ''' a match on one of them alone is not enough. On True it also sets MensajedeError; on False it
    ''' leaves any earlier message in place.
    ''' </summary>
    Public Function esProveedorRepetido(ByVal des_proveedor As String, _
    ByVal tel_proveedor As String) As Boolean

        conPostgreSQL = New clsConectarPostgreSQL()
        Call conPostgreSQL.openConection()

        query = "SELECT * "
        query = query & "FROM proveedores "
        query = query & "WHERE (des_proveedor = '" & textoSQL(des_proveedor) & "')"
        query = query & "AND (tel_proveedor = '" & textoSQL(tel_proveedor) & "')"

        Call conPostgreSQL.consultas(query)

        ' Only whether the SELECT returned any row matters here; no column of the result is read.
        If (conPostgreSQL.estaVacio()) Then
            esProveedorRepetido = False
        Else
            MensajedeError = "El proveedor ya está cargado !!"
            esProveedorRepetido = True
        End If

        Call conPostgreSQL.closeConection()
    End Function


    ''' <summary>
    ''' Same check as esProveedorRepetido, for an edit. The row with the id being edited is
    ''' excluded, so saving a supplier with its own unchanged name and telephone is not reported as
    ''' a duplicate.
    ''' </summary>
    Public Function esProveedorRepetidoActualizar(ByVal des_proveedor As String, _
    ByVal tel_proveedor As String, ByVal id_proveedor As Long) As Boolean

        conPostgreSQL = New clsConectarPostgreSQL()
        Call conPostgreSQL.openConection()

        query = "SELECT * "
        query = query & "FROM proveedores "
        query = query & "WHERE ((des_proveedor = '" & textoSQL(des_proveedor) & "')"
        query = query & "AND (tel_proveedor = '" & textoSQL(tel_proveedor) & "')) "
        query = query & "AND (id_proveedor <> " & id_proveedor & ") "

        Call conPostgreSQL.consultas(query)

        If (conPostgreSQL.estaVacio()) Then
            esProveedorRepetidoActualizar = False
        Else
            MensajedeError = "El proveedor ya está cargado !!"
            esProveedorRepetidoActualizar = True
        End If

        Call conPostgreSQL.closeConection()
    End Function

    ''' <summary>
    ''' Reads the general IVA rate of the supplier's IVA type through the same join as getProveedor.
    ''' util.obtenerNumeroNoNulo turns the raw field into the Double that is returned.
    ''' </summary>
    Public Function getTasa_General_IVA(ByVal id_proveedor As Long) As Double
        conPostgreSQL = New clsConectarPostgreSQL()
        Call conPostgreSQL.openConection()

        query = "SELECT ti.tas_gen_iva "
        query = query & "FROM proveedores p, "
        query = query & "tipos_iva as ti "
        query = query & "WHERE p.fk_id_tipo_iva = ti.id_tipo_iva "
        query = query & "AND p.id_proveedor = " & id_proveedor & " "

        Call conPostgreSQL.consultas(query)

        getTasa_General_IVA = util.obtenerNumeroNoNulo(conPostgreSQL.getCampo("tas_gen_iva"))

        Call conPostgreSQL.closeConection()
    End Function

    ''' <summary>
    ''' Same join as getTasa_General_IVA but reads tas_dif_iva. PostgreSQL folds the unquoted name
    ''' Proveedores to lower case, so it names the same table as proveedores.
    ''' </summary>
    Public Function getTasa_Diferencial_IVA(ByVal id_proveedor As Long) As Double
        conPostgreSQL = New clsConectarPostgreSQL()
        Call conPostgreSQL.openConection()

        query = "SELECT ti.tas_dif_iva "
        query = query & "FROM Proveedores p, "
        query = query & "tipos_iva as ti "
        query = query & "WHERE p.fk_id_tipo_iva = ti.id_tipo_iva "
        query = query & "AND p.id_proveedor = " & id_proveedor & " "

        Call conPostgreSQL.consultas(query)

        getTasa_Diferencial_IVA = util.obtenerNumeroNoNulo(conPostgreSQL.getCampo("tas_dif_iva"))

        Call conPostgreSQL.closeConection()
    End Function

    ''' <summary>
    ''' Queries only the supplier row, with no join, so it returns the fk_id_tipo_iva stored on the
    ''' supplier even when tipos_iva has no matching row.
    ''' </summary>
    Public Function getSituacion_IVA(ByVal id_proveedor As Long) As Long
        conPostgreSQL = New clsConectarPostgreSQL()
        Call conPostgreSQL.openConection()

        query = "SELECT p.fk_id_tipo_iva "
        query = query & "FROM Proveedores p "
        query = query & "WHERE p.id_proveedor = " & id_proveedor & " "

        Call conPostgreSQL.consultas(query)

        getSituacion_IVA = util.obtenerNumeroNoNulo(conPostgreSQL.getCampo("fk_id_tipo_iva"))

        Call conPostgreSQL.closeConection()
    End Function

    ''' <summary>
    ''' Unlike the duplicate checks, this sets MensajedeError when the result is False, that is,
    ''' when no row has the id.
    ''' </summary>
    Public Function existeProveedor(ByVal idProveedor As Long) As Boolean
        conPostgreSQL = New clsConectarPostgreSQL()
        Call conPostgreSQL.openConection()

        query = "SELECT * "
        query = query & "FROM Proveedores "
        query = query & "WHERE (id_proveedor = " & idProveedor & ") "


        Call conPostgreSQL.consultas(query)

        If (conPostgreSQL.estaVacio()) Then
            existeProveedor = False
            MensajedeError = "El proveedor no está cargado !!"
        Else
            existeProveedor = True
        End If


        Call conPostgreSQL.closeConection()
    End Function

    ''' <summary>
    ''' Deletes the row with this id without calling existeProveedor first; an id that does not
    ''' exist matches no rows.
    ''' </summary>
    Public Sub eliminarProveedor(ByVal idProveedor As Long)
        conPostgreSQL = New clsConectarPostgreSQL()
        Call conPostgreSQL.openConection()

        query = "DELETE "
        query = query & "FROM Proveedores "
        query = query & "WHERE (id_proveedor = " & idProveedor & ") "


        Call conPostgreSQL.eliminacion(query)

        Call conPostgreSQL.closeConection()
    End Sub

End Class
