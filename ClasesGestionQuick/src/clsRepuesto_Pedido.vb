' Holds one row of repuestos_pedidos in string fields and moves it to and from PostgreSQL through
' the shared conPostgreSQL object. Callers load the fields through the setters, then
' guardarRepuestoPedido inserts them and keeps the new key, or actualizarRepuestoPedido overwrites
' an existing row. getRepuestoPedido works the other way: it fills the fields, plus the operator
' name from operarios, for the getters to return. Every database method creates a new connection
' object, opens it, runs one statement and closes it. existeOperario_en_Pedido leaves a message in
' MensajedeError that stays there until limpiarMensajedeError is called.
Imports System.Data.OleDb
Imports System.Data.SqlClient

Public Class clsRepuesto_Pedido
    Private util As New clsUtilidades
    Private MensajedeError As String
    Private query As String
    ''' <summary>
    ''' Only guardarRepuestoPedido or getRepuestoPedido fills this field, and nuevoRepuestoPedido
    ''' does not reset it.
    ''' </summary>
    Private v_id_repuesto_pedido As String
    Private v_fec_repuesto_pedido As String
    Private v_des_repuesto_pedido As String
    ''' <summary>
    ''' The value is kept as text and converted with CDbl only when the SQL is built, so a
    ''' non-numeric value fails at save time, not when it is set.
    ''' </summary>
    Private v_porc_desc_repuesto_pedido As String
    Private v_fk_id_operario As String
    ''' <summary>
    ''' Only getRepuestoPedido fills this field, from the joined operarios row, and no setter exists
    ''' for it.
    ''' </summary>
    Private v_des_operario As String

    ''' <summary>
    ''' Blanks the four editable fields but keeps the id and the operator name. Saving straight
    ''' after this throws, because CLng and CDbl cannot convert an empty string, so every setter
    ''' must run first.
    ''' </summary>
    Public Sub nuevoRepuestoPedido()
        Me.v_fec_repuesto_pedido = ""
        Me.v_des_repuesto_pedido = ""
        Me.v_fk_id_operario = ""
        Me.v_porc_desc_repuesto_pedido = ""
    End Sub
    Public Sub guardarRepuestoPedido()
        conPostgreSQL = New ClasesConexionGestionQuick.clsConectarPostgreSQL
        conPostgreSQL.openConection()
        ' The Finally block closes the connection even when a CDbl or CLng conversion below
        ' throws.
        Try
        Me.query = "INSERT INTO repuestos_pedidos "
        Me.query &= "(fec_repuesto_pedido, "
        Me.query &= "des_repuesto_pedido, "
        Me.query &= "porc_desc_repuesto_pedido, "
        Me.query &= "fk_id_operario) "
        Me.query &= "VALUES ('" & Me.v_fec_repuesto_pedido & "', "
        ' Doubling single quotes keeps the text inside the SQL literal, so tapa 'B' becomes tapa
        ' ''B''.
        Me.query &= "'" & Replace(Me.v_des_repuesto_pedido, "'", "''") & "', "
        ' CDbl reads the text with the current culture and InvariantCulture writes it back with a
        ' dot. Under a comma-decimal culture, "12,5" becomes 12.5 in the SQL.
        Me.query &= "" & CDbl(Me.v_porc_desc_repuesto_pedido).ToString(System.Globalization.CultureInfo.InvariantCulture) & ", "
        Me.query &= "" & CLng(Me.v_fk_id_operario) & ") "
        ' RETURNING makes the insert send back the generated key, which is read as a field so
        ' getid_repuesto_pedido reports the new row.
        conPostgreSQL.consultas(Me.query & "RETURNING id_repuesto_pedido")
        Me.v_id_repuesto_pedido = conPostgreSQL.getCampo("id_repuesto_pedido")
        Finally
        conPostgreSQL.closeConection()
        End Try
    End Sub

    Public Function getMensajedeError() As String
        getMensajedeError = Me.MensajedeError
    End Function
    Public Sub limpiarMensajedeError()
        Me.MensajedeError = ""
    End Sub

    Public Sub setfec_repuesto_pedido(ByVal fec_repuesto_pedido As String)
        ' CDate parses with the current culture, so text it cannot parse throws here. The fixed
        ' yyyy-MM-dd HH:mm text goes straight into the SQL literals and drops seconds.
        Me.v_fec_repuesto_pedido = Format(CDate(fec_repuesto_pedido), "yyyy-MM-dd HH:mm")
    End Sub
    Public Sub setdes_repuesto_pedido(ByVal des_repuesto_pedido As String)
        Me.v_des_repuesto_pedido = des_repuesto_pedido
    End Sub
    Public Sub setfk_id_operario(ByVal fk_id_operario As String)
        Me.v_fk_id_operario = fk_id_operario
    End Sub
    Public Sub setporc_desc_repuesto_pedido(ByVal porc_desc_repuesto_pedido As String)
        Me.v_porc_desc_repuesto_pedido = porc_desc_repuesto_pedido
    End Sub
    ''' <summary>
    ''' Writes all four editable fields over the row with this id, so each must hold a valid value
    ''' first. Quoting and number formatting match guardarRepuestoPedido.
    ''' </summary>
    Public Sub actualizarRepuestoPedido(ByVal idRepuestoPedido As Long)
        conPostgreSQL = New ClasesConexionGestionQuick.clsConectarPostgreSQL
        conPostgreSQL.openConection()
        Me.query = "UPDATE repuestos_pedidos "
        Me.query &= "SET fec_repuesto_pedido  = '" & Me.v_fec_repuesto_pedido & "', "
        Me.query &= "des_repuesto_pedido  = '" & Replace(Me.v_des_repuesto_pedido, "'", "''") & "', "
        Me.query &= "fk_id_operario  = " & CLng(Me.v_fk_id_operario) & ", "
        Me.query &= "porc_desc_repuesto_pedido  = " & CDbl(Me.v_porc_desc_repuesto_pedido).ToString(System.Globalization.CultureInfo.InvariantCulture) & " "
        Me.query &= "WHERE (id_repuesto_pedido  = " & idRepuestoPedido & ")"
        conPostgreSQL.actualizacion(Me.query)
        conPostgreSQL.closeConection()
    End Sub

    Public Function getid_repuesto_pedido() As String
        getid_repuesto_pedido = Me.v_id_repuesto_pedido
    End Function
    Public Function getfec_repuesto_pedido() As String
        getfec_repuesto_pedido = Me.v_fec_repuesto_pedido
    End Function
    Public Function getdes_repuesto_pedido() As String
        getdes_repuesto_pedido = Me.v_des_repuesto_pedido
    End Function
    Public Function getporc_desc_repuesto_pedido() As String
        getporc_desc_repuesto_pedido = Me.v_porc_desc_repuesto_pedido
    End Function
    Public Function getfk_id_operario() As String
        getfk_id_operario = Me.v_fk_id_operario
    End Function
    Public Function getdes_operario() As String
        getdes_operario = Me.v_des_operario
    End Function

    ''' <summary>
    ''' The join with operarios sits in the WHERE clause, so a pedido whose operator row is missing
    ''' returns no row.
    ''' </summary>
    Public Sub getRepuestoPedido(ByVal idRepuestoPedido As Long)
        conPostgreSQL = New ClasesConexionGestionQuick.clsConectarPostgreSQL
        conPostgreSQL.openConection()
        Me.query = "SELECT rp.id_repuesto_pedido, "
        Me.query &= "rp.fec_repuesto_pedido, "
        Me.query &= "rp.des_repuesto_pedido, "
        Me.query &= "rp.porc_desc_repuesto_pedido, "
        Me.query &= "rp.fk_id_operario, "
        Me.query &= "o.des_operario "
        Me.query &= "FROM repuestos_pedidos rp, "
        Me.query &= "operarios o "
        Me.query &= "WHERE rp.fk_id_operario = o.id_operario "
        Me.query &= "AND rp.id_repuesto_pedido  = " & idRepuestoPedido & " "
        conPostgreSQL.consultas(Me.query)
        conPostgreSQL.closeConection()
        ' Values are read after closeConection and pass through the util helpers before being
        ' stored; numeric columns go through obtenerNumeroNoNulo.
        Me.v_id_repuesto_pedido = Me.util.obtenerValorNoNulo(conPostgreSQL.getCampo("id_repuesto_pedido"))
        Me.v_fec_repuesto_pedido = Me.util.obtenerValorNoNulo(conPostgreSQL.getCampo("fec_repuesto_pedido"))
        Me.v_des_repuesto_pedido = Me.util.obtenerValorNoNulo(conPostgreSQL.getCampo("des_repuesto_pedido"))
        Me.v_porc_desc_repuesto_pedido = Me.util.obtenerNumeroNoNulo(conPostgreSQL.getCampo("porc_desc_repuesto_pedido"))
        Me.v_fk_id_operario = Me.util.obtenerNumeroNoNulo(conPostgreSQL.getCampo("fk_id_operario"))
        Me.v_des_operario = Me.util.obtenerValorNoNulo(conPostgreSQL.getCampo("des_operario"))
    End Sub
    ''' <summary>
    ''' Returns True when at least one pedido references the operator, and sets the message only
    ''' then; nothing here clears it.
    ''' </summary>
    Public Function existeOperario_en_Pedido(ByVal idOperario As Long) As Boolean
        conPostgreSQL = New ClasesConexionGestionQuick.clsConectarPostgreSQL
        conPostgreSQL.openConection()
        Me.query = "SELECT * "
        Me.query &= "FROM repuestos_pedidos "
        Me.query &= "WHERE (fk_id_operario = " & idOperario & ") "
        conPostgreSQL.consultas(Me.query)
        If conPostgreSQL.estaVacio Then
            existeOperario_en_Pedido = False
        Else
            existeOperario_en_Pedido = True
            Me.MensajedeError = "El Operario esta relacionado a algun Pedido !!"
        End If
        conPostgreSQL.closeConection()
    End Function

    ''' <summary>
    ''' Deletes the row by primary key and leaves the loaded fields unchanged.
    ''' </summary>
    Public Sub eliminarRepuestoPedido(ByVal idRepuestoPedido As Long)
        conPostgreSQL = New ClasesConexionGestionQuick.clsConectarPostgreSQL
        conPostgreSQL.openConection()
        Me.query = "DELETE "
        Me.query &= "FROM repuestos_pedidos "
        Me.query &= "WHERE (id_repuesto_pedido  = " & idRepuestoPedido & ") "
        conPostgreSQL.eliminacion(Me.query)
        conPostgreSQL.closeConection()
    End Sub

End Class
