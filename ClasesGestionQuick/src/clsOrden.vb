' Keeps an in-memory copy of one repair order and moves it to and from the ordenes table of a
' PostgreSQL database through the connection object conPostgreSQL. Callers fill the private fields
' through the set methods, then call guardarOrden to insert a row or actualizarOrden to rewrite
' one. getOrden works the other way: it loads the order together with joined customer, tool,
' model, state and technician data and two computed totals, and the get methods then read those
' fields. Every database method assigns a fresh connection object to conPostgreSQL, opens it,
' builds its SQL by concatenating into the shared query field, runs it and closes the connection.
' The single-column update methods and the exist checks take their values as parameters and leave
' the in-memory fields as they are.
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports ClasesConexionGestionQuick

Public Class clsOrden

#Region "DECLARACIONES"

    ''' <summary>
    ''' Helper used whenever a value is read back from a query: obtenerValorNoNulo wraps the text
    ''' columns and obtenerNumeroNoNulo wraps the numeric ones.
    ''' </summary>
    Private util As New clsUtilidades()
    Private MensajedeError As String

    ' Campo enviaco por el metodo obtenerCampos() una serie de cadenas con la estructura del SELECT
    Private query As String

    'Propiedad id_orden
    Private v_id_orden As String
    'Propiedad fk_id_herramienta
    Private v_fk_id_herramienta As String
    'Propiedad fk_id_cliente
    Private v_fk_id_cliente As String
    'Propiedad fec_ingreso_orden
    Private v_fec_ingreso_orden As String
    'Propiedad fec_prometido_orden
    Private v_fec_prometido_orden As String
    'Propiedad fec_egreso_orden
    Private v_fec_egreso_orden As String
    'Propiedad fec_reparado_orden
    Private v_fec_reparado_orden As String
    'Propiedad fec_presupuestado_orden
    Private v_fec_presupuestado_orden As String
    'Propiedad fk_id_orden_tipo_de_servicio
    Private v_fk_id_orden_tipo_de_servicio As String
    'Propiedad des_orden_tipo_de_servicio_inicial
    Private v_des_orden_tipo_de_servicio_inicial As String
    'Propiedad fk_id_orden_estado
    Private v_fk_id_orden_estado As String
    'Propiedad obs_orden
    Private v_obs_orden As String
    'Propiedad obs_importe_presupuesto
    Private v_obs_importe_presupuesto As String
    'Propiedad obs_importe
    Private v_obs_importe As String
    'Propiedad diag_cliente_orden
    Private v_diag_cliente_orden As String
    'Propiedad diag_tecnico_orden
    Private v_diag_tecnico_orden As String
    'Propiedad porc_desc_orden
    Private v_porc_desc_orden As String
    'Propiedad porc_desc_presupuesto
    Private v_porc_desc_presupuesto As String
    'Propiedad fk_id_tecnico_presupuesto
    Private v_fk_id_tecnico_presupuesto As String
    'Propiedad fk_id_tecnico_reparacion
    Private v_fk_id_tecnico_reparacion As String
    'Propiedad prioridad_orden
    Private v_prioridad_orden As String

    'ADO
    Private v_des_tecnico_presupuesto As String
    'Propiedad v_des_tecnico_reparacion
    Private v_des_tecnico_reparacion As String
    'Propiedad v_des_cliente
    Private v_des_cliente As String
    'Propiedad v_dir_cliente
    Private v_dir_cliente As String
    'Propiedad v_tel_cliente
    Private v_tel_cliente As String
    'Propiedad v_cel_cliente
    Private v_cel_cliente As String
    'Propiedad v_des_orden_estado
    Private v_des_orden_estado As String
    'Propiedad v_nro_serie_herramienta
    Private v_nro_serie_herramienta As String
    'Propiedad v_nro_fac_herramienta
    Private v_nro_fac_herramienta As String
    'Propiedad v_fec_com_herramienta
    Private v_fec_com_herramienta As String
    'Propiedad v_des_orden_tipo_de_servicio
    Private v_des_orden_tipo_de_servicio As String

    ''' <summary>
    ''' Tool model data that only getOrden fills, from the herramientas and herramientas_modelos
    ''' join. There are no setters for these fields, and no write method sends them back to the
    ''' database.
    ''' </summary>
    Private v_fk_id_herramienta_modelo As String
    Private v_des_herramienta_modelo As String
    Private v_cod_herramienta_modelo As String

    ''' <summary>
    ''' The two totals are computed inside getOrden's SELECT and are only ever read.
    ''' v_imp_senia_orden, by contrast, has a setter and is written by actualizarOrden.
    ''' </summary>
    Private v_ImportePresupuesto As String
    Private v_ImporteReparacion As String
    Private v_imp_senia_orden As String

#End Region

#Region "METODOS PUBLICOS"

    ''' <summary>
    ''' Empties the editable fields so the object can describe a new order before the setters and
    ''' guardarOrden are called. v_porc_desc_presupuesto is not cleared here. Neither are the
    ''' descriptions, customer details and totals that only getOrden loads, so they keep the values
    ''' of the last order loaded.
    ''' </summary>
    Public Sub nuevaOrden()
        v_id_orden = ""
        v_fk_id_herramienta = ""
        v_fk_id_cliente = ""
        v_fec_ingreso_orden = ""
        v_fec_prometido_orden = ""
        v_fec_egreso_orden = ""
        v_fec_presupuestado_orden = ""
        v_fec_reparado_orden = ""
        v_fk_id_orden_tipo_de_servicio = ""
        v_des_orden_tipo_de_servicio_inicial = ""
        v_fk_id_orden_estado = ""
        v_obs_orden = ""
        v_obs_importe_presupuesto = ""
        v_obs_importe = ""
        v_diag_cliente_orden = ""
        v_diag_tecnico_orden = ""
        v_porc_desc_orden = ""
        v_fk_id_tecnico_presupuesto = ""
        v_fk_id_tecnico_reparacion = ""
        v_imp_senia_orden = ""
        v_prioridad_orden = ""
    End Sub

    'Realizará un INSERT de la nueva orden  
    Public Sub guardarOrden()
        ' Inserts one new row built from the current fields. Afterwards v_id_orden holds the key
        ' the database generated for it.
        conPostgreSQL = New ClasesConexionGestionQuick.clsConectarPostgreSQL()
        query = "INSERT INTO ordenes "
        query = query + "(fk_id_herramienta, "
        query = query + "fk_id_cliente, "
        query = query + "fk_id_orden_tipo_de_servicio, "
        query = query + "fk_id_orden_estado, "
        query = query + "fec_ingreso_orden, "
        query = query + "fec_prometido_orden, "
        query = query + "prioridad_orden, "
        query = query + "des_orden_tipo_de_servicio_inicial, "
        query = query + "obs_orden, "
        query = query + "diag_cliente_orden) "
        ' Each of the four ids goes through CLng and is written unquoted as a number. CLng raises
        ' an exception on an empty or non-numeric string, which is the state nuevaOrden leaves, so
        ' all four ids must be set first.
        query = query + "VALUES (" & CLng(v_fk_id_herramienta) & ", "
        query = query + "" & CLng(v_fk_id_cliente) & ", "
        query = query + "" & CLng(v_fk_id_orden_tipo_de_servicio) & ", "
        query = query + "" & CLng(v_fk_id_orden_estado) & ", "
        ' The dates are inserted exactly as the date setters stored them, already in
        ' year-month-day hours:minutes form. They are not passed through textoSQL.
        query = query + "'" & v_fec_ingreso_orden & "', "
        query = query + "'" & v_fec_prometido_orden & "', "
        ' Free text goes through textoSQL so an embedded apostrophe does not end the literal
        ' early. For example, it's becomes it''s inside the quotes.
        query = query + "'" & textoSQL(v_prioridad_orden) & "', "
        query = query + "'" & textoSQL(v_des_orden_tipo_de_servicio_inicial) & "', "
        query = query + "'" & textoSQL(v_obs_orden) & "', "
        query = query + "'" & textoSQL(v_diag_cliente_orden) & "') "
        conPostgreSQL.openConection()
        ' RETURNING id_orden is appended so the INSERT itself produces a one-column result.
        ' getCampo reads that result before the connection closes, which is why getid_orden gives
        ' the new key right after a save.
        conPostgreSQL.consultas(query & "RETURNING id_orden")
        v_id_orden = conPostgreSQL.getCampo("id_orden")
        conPostgreSQL.closeConection()

    End Sub

    '---------------------------------
    Public Function getMensajedeError() As String
        Return MensajedeError
    End Function
    '---------------------------------
    Public Sub limpiarMensajedeError()
        MensajedeError = ""
    End Sub

    '---------------------------------
    Public Sub setdes_orden_tipo_de_servicio_inicial(ByVal des_orden_tipo_de_servicio_inicial As String)
        v_des_orden_tipo_de_servicio_inicial = des_orden_tipo_de_servicio_inicial
    End Sub
    '---------------------------------
    Public Sub setdiag_cliente_orden(ByVal diag_cliente_orden As String)
        v_diag_cliente_orden = diag_cliente_orden
    End Sub
    '---------------------------------
    Public Sub setdiag_tecnico_orden(ByVal diag_tecnico_orden As String)
        v_diag_tecnico_orden = diag_tecnico_orden
    End Sub
    '---------------------------------
    Public Sub setfk_id_cliente(ByVal fk_id_cliente As String)
        v_fk_id_cliente = fk_id_cliente
    End Sub
    '---------------------------------
    Public Sub setimp_senia_orden(ByVal imp_senia_orden As String)
        ' The text must be something CDbl accepts later in actualizarOrden. CDbl parses with the
        ' current culture, so on a machine that uses a comma as decimal separator, 1500,50 is read
        ' as one thousand five hundred and a half.
        v_imp_senia_orden = imp_senia_orden
    End Sub
    '---------------------------------
    Public Sub setobs_orden(ByVal obs_orden As String)
        v_obs_orden = obs_orden
    End Sub
    '---------------------------------
    Public Sub setobs_importe(ByVal obs_importe As String)
        v_obs_importe = obs_importe
    End Sub

    Public Sub setobs_importe_presupuesto(ByVal obs_importe_presupuesto As String)
        v_obs_importe_presupuesto = obs_importe_presupuesto
    End Sub
    '---------------------------------
    Public Sub setfk_id_orden_tipo_de_servicio(ByVal fk_id_orden_tipo_de_servicio As String)
        v_fk_id_orden_tipo_de_servicio = fk_id_orden_tipo_de_servicio
    End Sub
    '---------------------------------
    Public Sub setfk_id_orden_estado(ByVal fk_id_orden_estado As String)
        v_fk_id_orden_estado = fk_id_orden_estado
    End Sub
    '---------------------------------
    Public Sub setfk_id_herramienta(ByVal fk_id_herramienta As String)
        v_fk_id_herramienta = fk_id_herramienta
    End Sub
    '---------------------------------
    Public Sub setfec_ingreso_orden(ByVal fec_ingreso_orden As String)
        ' CDate parses the text with the current culture and raises an exception on empty or
        ' unparseable input. Format then rewrites it as year-month-day plus hours and minutes,
        ' dropping the seconds, so a time of 14:30:45 is stored as 14:30.
        v_fec_ingreso_orden = Format(CDate(fec_ingreso_orden), "yyyy-MM-dd HH:mm")
    End Sub
    '---------------------------------
    Public Sub setfec_egreso_orden(ByVal fec_egreso_orden As String)
        ' Uses the same normalization as the entry date. egresarOrden is the only method here that
        ' writes this value to the database.
        v_fec_egreso_orden = Format(CDate(fec_egreso_orden), "yyyy-MM-dd HH:mm")
    End Sub

    Public Sub setfec_prometido_orden(ByVal fec_prometido_orden As String)
        v_fec_prometido_orden = Format(CDate(fec_prometido_orden), "yyyy-MM-dd HH:mm")
    End Sub
    '---------------------------------
    Public Sub setfk_id_tecnico_reparacion(ByVal fk_id_tecnico_reparacion As String)
        ' An empty string here makes actualizarOrden write NULL for the repair technician. Any
        ' other value must convert with CLng.
        v_fk_id_tecnico_reparacion = fk_id_tecnico_reparacion
    End Sub
    '---------------------------------
    Public Sub setfk_id_tecnico_presupuesto(ByVal fk_id_tecnico_presupuesto As String)
        ' An empty string here makes actualizarOrden write NULL for the budget technician. Any
        ' other value must convert with CLng.
        v_fk_id_tecnico_presupuesto = fk_id_tecnico_presupuesto
    End Sub
    '---------------------------------
    Public Sub setfec_reparado_orden(ByVal fec_reparado_orden As String)
        ' Once this setter is called the field is never empty again, so actualizarOrden stops
        ' writing NULL for fec_reparado_orden. After nuevaOrden the field is empty, and leaving
        ' this setter uncalled clears the column on update.
        v_fec_reparado_orden = Format(CDate(fec_reparado_orden), "yyyy-MM-dd HH:mm")
    End Sub
    '---------------------------------
    Public Sub setfec_presupuestado_orden(ByVal fec_presupuestado_orden As String)
        ' Follows the same rule as the repaired date. While the field is empty, actualizarOrden
        ' writes NULL to fec_presupuestado_orden.
        v_fec_presupuestado_orden = Format(CDate(fec_presupuestado_orden), "yyyy-MM-dd HH:mm")
    End Sub
    '---------------------------------
    Public Sub setprioridad_orden(ByVal prioridad_orden As String)
        v_prioridad_orden = prioridad_orden
    End Sub

    Public Sub actualizarPorcentajeDescuentoPresupuesto(ByVal idOrden As Long,
                                                        ByVal porcPresupuesto As Double)
        ' Writes only porc_desc_presupuesto. That percentage feeds the Importe Presupuesto total
        ' computed in getOrden. The in-memory v_porc_desc_presupuesto is not updated until the
        ' order is loaded again.
        conPostgreSQL = New ClasesConexionGestionQuick.clsConectarPostgreSQL()
        conPostgreSQL.openConection()
        query = "UPDATE ordenes "
        ' The Double is formatted with the invariant culture, so the statement always reads as a
        ' plain numeric literal with a period as decimal separator.
        query = query + "SET porc_desc_presupuesto = " & porcPresupuesto.ToString(System.Globalization.CultureInfo.InvariantCulture) & " "
        ' The row is matched by id alone; if no order has that id, the UPDATE changes zero rows.
        query = query + "WHERE (id_orden = " & CStr(idOrden) & ")"
        conPostgreSQL.actualizacion(query)
        conPostgreSQL.closeConection()
    End Sub

    Public Sub actualizarPorcentajeDescuentoOrden(ByVal idOrden As Long,
                                                  ByVal porc As Double)
        ' Writes only porc_desc_orden, which feeds the Importe Reparacion total in getOrden.
        ' Invariant formatting turns 12.5 into 12.5 even on a comma-decimal machine.
        conPostgreSQL = New ClasesConexionGestionQuick.clsConectarPostgreSQL()
        conPostgreSQL.openConection()
        query = "UPDATE ordenes "
        query = query + "SET porc_desc_orden = " & porc.ToString(System.Globalization.CultureInfo.InvariantCulture) & " "
        query = query + "WHERE (id_orden = " & CStr(idOrden) & ")"
        conPostgreSQL.actualizacion(query)
        conPostgreSQL.closeConection()
    End Sub

    Public Sub actualizarHerramienta_de_Orden(ByVal idOrden As Long,
                                              ByVal idHerra As Long)
        ' Moves the order to another tool by rewriting fk_id_herramienta. actualizarOrden does not
        ' include this column, so this method is how the tool gets changed.
        conPostgreSQL = New ClasesConexionGestionQuick.clsConectarPostgreSQL()
        conPostgreSQL.openConection()
        query = "UPDATE ordenes "
        query = query + "SET "
        query = query + "fk_id_herramienta = " & CStr(idHerra) & " "
        query = query + "WHERE (id_orden = " & CStr(idOrden) & ")"
        conPostgreSQL.actualizacion(query)
        conPostgreSQL.closeConection()
    End Sub

    Public Sub actualizarTecnicoPresupuesto(ByVal idOrden As Long,
                                              ByVal idTecnico As Long)
        ' Sets the budget technician directly from a Long, so unlike actualizarOrden it never
        ' writes NULL.
        conPostgreSQL = New ClasesConexionGestionQuick.clsConectarPostgreSQL()
        conPostgreSQL.openConection()
        query = "UPDATE ordenes "
        query = query + "SET "
        query = query + "fk_id_tecnico_presupuesto = " & CStr(idTecnico) & " "
        query = query + "WHERE (id_orden = " & CStr(idOrden) & ")"
        conPostgreSQL.actualizacion(query)
        conPostgreSQL.closeConection()
    End Sub

    Public Sub actualizarTecnicoReparacion(ByVal idOrden As Long,
                                              ByVal idTecnico As Long)
        ' Sets the repair technician directly from a Long, so unlike actualizarOrden it never
        ' writes NULL.
        conPostgreSQL = New ClasesConexionGestionQuick.clsConectarPostgreSQL()
        conPostgreSQL.openConection()
        query = "UPDATE ordenes "
        query = query + "SET "
        query = query + "fk_id_tecnico_reparacion = " & CStr(idTecnico) & " "
        query = query + "WHERE (id_orden = " & CStr(idOrden) & ")"
        conPostgreSQL.actualizacion(query)
        conPostgreSQL.closeConection()
    End Sub

    Public Sub actualizarOrden(ByVal idOrden As Long)
        ' Rewrites most columns of the row from the in-memory fields. Load the order with
        ' getOrden, or set every field, before calling it. It leaves fk_id_herramienta,
        ' fec_egreso_orden, both discount percentages and des_orden_tipo_de_servicio_inicial
        ' untouched; those columns belong to the dedicated methods or to guardarOrden.
        conPostgreSQL = New ClasesConexionGestionQuick.clsConectarPostgreSQL()
        conPostgreSQL.openConection()
        query = "UPDATE ordenes "
        ' Text fields are trimmed before quoting here, while guardarOrden stores them untrimmed.
        ' As a result, leading and trailing spaces disappear on the first update.
        query = query + "SET diag_cliente_orden = '" & textoSQL(Trim(v_diag_cliente_orden)) & "', "
        ' Unlike the repaired and budgeted dates, these two are always written quoted. They are
        ' never turned into NULL.
        query = query + "fec_ingreso_orden = '" & v_fec_ingreso_orden & "', "
        query = query + "fec_prometido_orden = '" & v_fec_prometido_orden & "', "
        query = query + "fk_id_cliente = " & CLng(v_fk_id_cliente) & ", "
        query = query + "fk_id_orden_estado = " & CLng(v_fk_id_orden_estado) & ", "
        query = query + "fk_id_orden_tipo_de_servicio = " & CLng(v_fk_id_orden_tipo_de_servicio) & ", "
        ' An empty technician id means no technician, so the column is set to NULL instead of
        ' passing an empty string to CLng.
        If v_fk_id_tecnico_presupuesto = "" Then
            query = query + "fk_id_tecnico_presupuesto = NULL, "
        Else
            query = query + "fk_id_tecnico_presupuesto = " & CLng(v_fk_id_tecnico_presupuesto) & ", "
        End If
        If v_fk_id_tecnico_reparacion = "" Then
            query = query + "fk_id_tecnico_reparacion = NULL, "
        Else
            query = query + "fk_id_tecnico_reparacion = " & CLng(v_fk_id_tecnico_reparacion) & ", "
        End If
        query = query + "prioridad_orden = '" & textoSQL(Trim(v_prioridad_orden)) & "', "
        query = query + "obs_orden = '" & textoSQL(Trim(v_obs_orden)) & "', "
        query = query + "obs_importe = '" & textoSQL(Trim(v_obs_importe)) & "', "
        query = query + "obs_importe_presupuesto = '" & textoSQL(Trim(v_obs_importe_presupuesto)) & "', "
        query = query + "diag_tecnico_orden = '" & textoSQL(Trim(v_diag_tecnico_orden)) & "', "
        ' CDbl raises an exception on an empty string, which is what nuevaOrden leaves here, so
        ' imp_senia_orden must be set or loaded first. The number is turned into text using the
        ' invariant culture.
        query = query + "imp_senia_orden = " & CDbl(v_imp_senia_orden).ToString(System.Globalization.CultureInfo.InvariantCulture) & ", "
        ' An empty date is sent as NULL, so an order whose repair date was never set keeps a NULL
        ' column.
        If v_fec_reparado_orden = "" Then
            query = query + "fec_reparado_orden = NULL, "
        Else
            query = query + "fec_reparado_orden = '" & v_fec_reparado_orden & "', "
        End If
        ' This is the last SET item, so neither branch adds a trailing comma; the WHERE clause
        ' follows directly. Any column added after it must move the comma.
        If v_fec_presupuestado_orden = "" Then
            query = query + "fec_presupuestado_orden = NULL "
        Else
            query = query + "fec_presupuestado_orden = '" & v_fec_presupuestado_orden & "' "
        End If

        ' idOrden comes from the parameter, not from v_id_orden, so the fields can be written onto
        ' a different row than the one they were loaded from.
        query = query + "WHERE (id_orden = " & CStr(idOrden) & ")"
        conPostgreSQL.actualizacion(query)
        conPostgreSQL.closeConection()
    End Sub

    Public Sub egresarOrden(ByVal idOrden As Long)
        ' Writes only the exit date from v_fec_egreso_orden, so setfec_egreso_orden must be called
        ' first.
        conPostgreSQL = New ClasesConexionGestionQuick.clsConectarPostgreSQL()
        conPostgreSQL.openConection()
        query = "UPDATE ordenes "
        query = query + "SET fec_egreso_orden = '" & v_fec_egreso_orden & "' "
        query = query + "WHERE (id_orden = " & CStr(idOrden) & ")"
        conPostgreSQL.actualizacion(query)
        conPostgreSQL.closeConection()
    End Sub

    '---------------------------------
    Public Function getid_orden() As String
        ' Holds the generated key after guardarOrden, the loaded key after getOrden, and an empty
        ' string after nuevaOrden.
        Return v_id_orden
    End Function
    '---------------------------------
    Public Function getdes_orden_tipo_de_servicio_inicial() As String
        Return v_des_orden_tipo_de_servicio_inicial
    End Function
    '---------------------------------
    Public Function getdiag_cliente_orden() As String
        Return v_diag_cliente_orden
    End Function
    '---------------------------------
    Public Function getimp_senia_orden() As String
        Return v_imp_senia_orden
    End Function
    '---------------------------------
    Public Function getdiag_tecnico_orden() As String
        Return v_diag_tecnico_orden
    End Function
    '---------------------------------
    Public Function getfec_egreso_orden() As String
        Return v_fec_egreso_orden
    End Function
    '---------------------------------
    Public Function getfec_ingreso_orden() As String
        Return v_fec_ingreso_orden
    End Function
    '---------------------------------
    Public Function getfec_reparado_orden() As String
        Return v_fec_reparado_orden
    End Function
    '---------------------------------
    Public Function getfec_presupuestado_orden() As String
        Return v_fec_presupuestado_orden
    End Function
    '---------------------------------
    Public Function getfec_prometido_orden() As String
        Return v_fec_prometido_orden
    End Function
    '---------------------------------
    Public Function getprioridad_orden() As String
        Return v_prioridad_orden
    End Function
    '---------------------------------
    Public Function getfk_id_cliente() As String
        Return v_fk_id_cliente
    End Function
    '---------------------------------
    Public Function getfk_id_herramienta() As String
        Return v_fk_id_herramienta
    End Function
    '---------------------------------
    Public Function getfk_id_orden_estado() As String
        Return v_fk_id_orden_estado
    End Function
    '---------------------------------
    Public Function getfk_id_orden_tipo_de_servicio() As String
        Return v_fk_id_orden_tipo_de_servicio
    End Function
    '---------------------------------
    Public Function getobs_orden() As String
        Return v_obs_orden
    End Function
    '---------------------------------
    Public Function getobs_importe() As String
        Return v_obs_importe
    End Function
    '---------------------------------
    Public Function getobs_importe_presupuesto() As String
        Return v_obs_importe_presupuesto
    End Function
    '---------------------------------
    Public Function getdes_orden_estado() As String
        ' This and the other description, customer, tool and model getters below only return data
        ' after getOrden, since nothing else assigns their fields.
        Return v_des_orden_estado
    End Function
    '---------------------------------
    Public Function getdes_orden_tipo_de_servicio() As String
        Return v_des_orden_tipo_de_servicio
    End Function
    '---------------------------------
    Public Function getfec_com_herramienta() As String
        Return v_fec_com_herramienta
    End Function
    '---------------------------------
    Public Function getnro_fac_herramienta() As String
        Return v_nro_fac_herramienta
    End Function
    '---------------------------------
    Public Function getnro_serie_herramienta() As String
        Return v_nro_serie_herramienta
    End Function
    '---------------------------------
    Public Function getfk_id_herramienta_modelo() As String
        Return v_fk_id_herramienta_modelo
    End Function
    '---------------------------------
    Public Function getporc_desc_orden() As String
        Return v_porc_desc_orden
    End Function
    '---------------------------------
    Public Function getporc_desc_presupuesto() As String
        Return v_porc_desc_presupuesto
    End Function
    '---------------------------------
    Public Function getfk_id_tecnico_reparacion() As String
        Return v_fk_id_tecnico_reparacion
    End Function
    '---------------------------------
    Public Function getfk_id_tecnico_presupuesto() As String
        Return v_fk_id_tecnico_presupuesto
    End Function
    '---------------------------------

    Public Function getcel_cliente() As String
        Return v_cel_cliente

    End Function
    '---------------------------------

    Public Function gettel_cliente() As String
        Return v_tel_cliente
    End Function
    '---------------------------------

    Public Function getdir_cliente() As String
        Return v_dir_cliente
    End Function
    '---------------------------------

    Public Function getdes_cliente() As String
        Return v_des_cliente
    End Function
    '---------------------------------

    Public Function getdes_tecnico_reparacion() As String
        Return v_des_tecnico_reparacion
    End Function
    '---------------------------------

    Public Function getdes_tecnico_presupuesto() As String
        Return v_des_tecnico_presupuesto
    End Function
    '---------------------------------
    Public Function getcod_herramienta_modelo() As String
        Return v_cod_herramienta_modelo
    End Function
    '---------------------------------
    Public Function getdes_herramienta_modelo() As String
        Return v_des_herramienta_modelo
    End Function
    '---------------------------------
    Public Function getImporteReparacion() As String
        ' The totals are returned as the strings produced by obtenerNumeroNoNulo from getOrden's
        ' computed columns.
        Return v_ImporteReparacion
    End Function
    '---------------------------------
    Public Function getImportePresupuesto() As String
        Return v_ImportePresupuesto
    End Function
    '---------------------------------
    Public Sub getOrden(ByVal idOrden As Long)
        ' Loads one order in a single SELECT, joining five related tables and computing two totals
        ' from ordenes_items. Every column is then copied into the fields.
        conPostgreSQL = New ClasesConexionGestionQuick.clsConectarPostgreSQL()
        conPostgreSQL.openConection()
        query = "SELECT o.id_orden, "
        query = query + "o.fk_id_herramienta, "
        query = query + "o.fk_id_cliente, "
        ' The technician names come from scalar subqueries rather than joins. An order with no
        ' technician still returns its row, with a NULL name.
        query = query + "(SELECT tp.des_tecnico FROM tecnicos AS tp "
        query = query + "WHERE tp.id_tecnico = o.fk_id_tecnico_presupuesto) "
        query = query + "AS des_tecnico_presupuesto, "
        query = query + "(SELECT tr.des_tecnico FROM tecnicos AS tr "
        query = query + "WHERE tr.id_tecnico = o.fk_id_tecnico_reparacion) "
        query = query + "AS des_tecnico_reparacion, "
        query = query + "o.fk_id_tecnico_presupuesto, "
        query = query + "o.fk_id_tecnico_reparacion, "
        query = query + "o.fk_id_orden_tipo_de_servicio, "
        query = query + "o.fk_id_orden_estado, "
        query = query + "o.fec_ingreso_orden, "
        query = query + "o.fec_prometido_orden, "
        query = query + "o.fec_reparado_orden, "
        query = query + "o.prioridad_orden, "
        query = query + "o.fec_presupuestado_orden, "
        query = query + "o.fec_egreso_orden, "
        query = query + "o.des_orden_tipo_de_servicio_inicial, "
        query = query + "o.obs_orden, "
        query = query + "o.obs_importe, "
        query = query + "o.obs_importe_presupuesto, "
        query = query + "o.diag_cliente_orden, "
        query = query + "o.diag_tecnico_orden, "
        query = query + "o.porc_desc_orden, "
        query = query + "o.porc_desc_presupuesto, "
        query = query + "o.imp_senia_orden, "

        ' The customer, state, tool, model and service-type columns come from the implicit joins
        ' in the FROM and WHERE clauses below.
        query = query + "c.des_cliente, "
        query = query + "c.dir_cliente, "
        query = query + "c.tel_cliente, "
        query = query + "c.cel_cliente, "

        query = query + "oe.des_orden_estado, "

        query = query + "h.nro_serie_herramienta, "
        query = query + "h.nro_fac_herramienta, "
        query = query + "h.fec_com_herramienta, "

        query = query + "hm.cod_herramienta_modelo, "
        query = query + "hm.des_herramienta_modelo, "
        query = query + "h.fk_id_herramienta_modelo, "

        query = query + "ots.des_orden_tipo_de_servicio, "

        ' Per item, the gross is quantity times net price plus the VAT percentage of that amount.
        ' The items are summed, and then porc_desc_presupuesto percent of that sum is added. For
        ' example, one item of 2 units at 100 with 21 VAT gives 200 + 42 = 242, and with
        ' porc_desc_presupuesto at 10 the total is 242 + 24.2 = 266.2.
        query = query + "(SELECT "
        query = query + "Coalesce("
        query = query + "SUM("
        query = query + "(oi.cantidad_orden_item * oi.precio_neto_orden_item)"
        query = query + " + "
        query = query + "(oi.porc_iva_orden_item * (oi.cantidad_orden_item * oi.precio_neto_orden_item) /100 )"
        query = query + ")"
        query = query + " + "
        query = query + "(o.porc_desc_presupuesto "
        query = query + " * "
        query = query + "SUM("
        query = query + "(oi.cantidad_orden_item * oi.precio_neto_orden_item)"
        query = query + " + "
        query = query + "(oi.porc_iva_orden_item * (oi.cantidad_orden_item * oi.precio_neto_orden_item) /100 )"
        query = query + ")"
        query = query + "/100) "
        ' With no matching items SUM yields NULL. A NULL percentage also makes the whole
        ' expression NULL. Coalesce turns either case into 0.
        query = query + ", 0) "

        query = query + "FROM ordenes_items AS oi "
        query = query + "WHERE o.id_orden = oi.fk_id_orden "
        ' Items flagged es_presupuesto = True count toward the budget total, and the rest count
        ' toward the repair total below.
        query = query + "AND oi.es_presupuesto = True ) "
        ' The doubled quotes produce a quoted SQL identifier that keeps the space and the
        ' capitals. getCampo must ask for exactly Importe Presupuesto.
        query = query + "AS ""Importe Presupuesto"", "

        ' This subquery uses the same formula as the budget total, but over the non-budget items
        ' and with porc_desc_orden as the percentage.
        query = query + "(SELECT "
        query = query + "Coalesce("
        query = query + "SUM("
        query = query + "(oi.cantidad_orden_item * oi.precio_neto_orden_item)"
        query = query + " + "
        query = query + "(oi.porc_iva_orden_item * (oi.cantidad_orden_item * oi.precio_neto_orden_item) /100 )"
        query = query + ")"
        query = query + " + "
        query = query + "(o.porc_desc_orden "
        query = query + " * "
        query = query + "SUM("
        query = query + "(oi.cantidad_orden_item * oi.precio_neto_orden_item)"
        query = query + " + "
        query = query + "(oi.porc_iva_orden_item * (oi.cantidad_orden_item * oi.precio_neto_orden_item) /100 )"
        query = query + ")"
        query = query + "/100) "
        query = query + ", 0) "

        query = query + "FROM ordenes_items AS oi "
        query = query + "WHERE o.id_orden = oi.fk_id_orden "
        query = query + "AND oi.es_presupuesto = False ) "
        query = query + "AS ""Importe Reparacion"" "

        ' These are implicit inner joins. If the order has no matching row in any one of the five
        ' tables, the query returns no row at all.
        query = query + "FROM ordenes AS o, "
        query = query + "clientes AS c, "
        query = query + "ordenes_estados AS oe, "
        query = query + "herramientas AS h, "
        query = query + "herramientas_modelos AS hm, "
        query = query + "ordenes_tipos_de_servicios AS ots "
        query = query + "WHERE o.fk_id_cliente = c.id_cliente "
        query = query + "AND o.fk_id_orden_estado = oe.id_orden_estado "
        query = query + "AND o.fk_id_herramienta = h.id_herramienta "
        query = query + "AND h.fk_id_herramienta_modelo = hm.id_herramienta_modelo "
        query = query + "AND o.fk_id_orden_tipo_de_servicio = ots.id_orden_tipo_de_servicio "

        query = query + "AND o.id_orden = " & CStr(idOrden) & " "

        conPostgreSQL.consultas(query)
        conPostgreSQL.closeConection()
        ' Text columns pass through obtenerValorNoNulo, and the id, discount, total and deposit
        ' columns use obtenerNumeroNoNulo.
        v_id_orden = util.obtenerValorNoNulo(conPostgreSQL.getCampo("id_orden"))
        v_des_orden_tipo_de_servicio_inicial = util.obtenerValorNoNulo(conPostgreSQL.getCampo("des_orden_tipo_de_servicio_inicial"))
        v_fk_id_herramienta = util.obtenerValorNoNulo(conPostgreSQL.getCampo("fk_id_herramienta"))
        v_fk_id_cliente = util.obtenerValorNoNulo(conPostgreSQL.getCampo("fk_id_cliente"))
        v_fk_id_orden_tipo_de_servicio = util.obtenerValorNoNulo(conPostgreSQL.getCampo("fk_id_orden_tipo_de_servicio"))
        v_fk_id_orden_estado = util.obtenerValorNoNulo(conPostgreSQL.getCampo("fk_id_orden_estado"))
        v_fec_ingreso_orden = util.obtenerValorNoNulo(conPostgreSQL.getCampo("fec_ingreso_orden"))
        v_fec_egreso_orden = util.obtenerValorNoNulo(conPostgreSQL.getCampo("fec_egreso_orden"))
        v_fec_prometido_orden = util.obtenerValorNoNulo(conPostgreSQL.getCampo("fec_prometido_orden"))
        v_fec_reparado_orden = util.obtenerValorNoNulo(conPostgreSQL.getCampo("fec_reparado_orden"))
        v_fec_presupuestado_orden = util.obtenerValorNoNulo(conPostgreSQL.getCampo("fec_presupuestado_orden"))
        v_obs_orden = util.obtenerValorNoNulo(conPostgreSQL.getCampo("obs_orden"))
        v_obs_importe = util.obtenerValorNoNulo(conPostgreSQL.getCampo("obs_importe"))
        v_obs_importe_presupuesto = util.obtenerValorNoNulo(conPostgreSQL.getCampo("obs_importe_presupuesto"))
        v_diag_cliente_orden = util.obtenerValorNoNulo(conPostgreSQL.getCampo("diag_cliente_orden"))
        v_diag_tecnico_orden = util.obtenerValorNoNulo(conPostgreSQL.getCampo("diag_tecnico_orden"))
        v_des_tecnico_reparacion = util.obtenerValorNoNulo(conPostgreSQL.getCampo("des_tecnico_reparacion"))
        v_des_tecnico_presupuesto = util.obtenerValorNoNulo(conPostgreSQL.getCampo("des_tecnico_presupuesto"))
        v_fk_id_tecnico_presupuesto = util.obtenerNumeroNoNulo(conPostgreSQL.getCampo("fk_id_tecnico_presupuesto"))
        v_fk_id_tecnico_reparacion = util.obtenerNumeroNoNulo(conPostgreSQL.getCampo("fk_id_tecnico_reparacion"))
        v_porc_desc_orden = util.obtenerNumeroNoNulo(conPostgreSQL.getCampo("porc_desc_orden"))
        v_porc_desc_presupuesto = util.obtenerNumeroNoNulo(conPostgreSQL.getCampo("porc_desc_presupuesto"))

        v_des_cliente = util.obtenerValorNoNulo(conPostgreSQL.getCampo("des_cliente"))
        v_dir_cliente = util.obtenerValorNoNulo(conPostgreSQL.getCampo("dir_cliente"))
        v_tel_cliente = util.obtenerValorNoNulo(conPostgreSQL.getCampo("tel_cliente"))
        v_cel_cliente = util.obtenerValorNoNulo(conPostgreSQL.getCampo("cel_cliente"))
        v_des_orden_estado = util.obtenerValorNoNulo(conPostgreSQL.getCampo("des_orden_estado"))
        v_nro_serie_herramienta = util.obtenerValorNoNulo(conPostgreSQL.getCampo("nro_serie_herramienta"))
        v_nro_fac_herramienta = util.obtenerValorNoNulo(conPostgreSQL.getCampo("nro_fac_herramienta"))
        v_fec_com_herramienta = util.obtenerValorNoNulo(conPostgreSQL.getCampo("fec_com_herramienta"))
        v_des_orden_tipo_de_servicio = util.obtenerValorNoNulo(conPostgreSQL.getCampo("des_orden_tipo_de_servicio"))
        v_fk_id_herramienta_modelo = util.obtenerValorNoNulo(conPostgreSQL.getCampo("fk_id_herramienta_modelo"))
        v_cod_herramienta_modelo = util.obtenerValorNoNulo(conPostgreSQL.getCampo("cod_herramienta_modelo"))
        v_des_herramienta_modelo = util.obtenerValorNoNulo(conPostgreSQL.getCampo("des_herramienta_modelo"))
        v_prioridad_orden = util.obtenerValorNoNulo(conPostgreSQL.getCampo("prioridad_orden"))
        ' These names must match the quoted aliases in the SELECT character for character,
        ' including the space and capitals.
        v_ImportePresupuesto = util.obtenerNumeroNoNulo(conPostgreSQL.getCampo("Importe Presupuesto"))
        v_ImporteReparacion = util.obtenerNumeroNoNulo(conPostgreSQL.getCampo("Importe Reparacion"))
        v_imp_senia_orden = util.obtenerNumeroNoNulo(conPostgreSQL.getCampo("imp_senia_orden"))

    End Sub

    Public Function getTipoDeServicio_de_Orden(ByVal idOrden As Long) As String
        ' Returns the service type's description, or an empty string when the query finds no row.
        ' That happens both when the id does not exist and when the order's service type has no
        ' match.
        conPostgreSQL = New ClasesConexionGestionQuick.clsConectarPostgreSQL()
        conPostgreSQL.openConection()
        query = "SELECT o.id_orden, "
        query = query + "o.fk_id_orden_tipo_de_servicio, "
        query = query + "ots.des_orden_tipo_de_servicio "

        query = query + "FROM ordenes AS o, "
        query = query + "ordenes_tipos_de_servicios AS ots "
        query = query + "WHERE o.fk_id_orden_tipo_de_servicio = ots.id_orden_tipo_de_servicio "

        query = query + "AND o.id_orden = " & CStr(idOrden) & " "

        conPostgreSQL.consultas(query)
        ' estaVacio is checked before getCampo so that an empty result returns an empty string
        ' instead of reading a missing row.
        If conPostgreSQL.estaVacio Then
            getTipoDeServicio_de_Orden = ""
        Else
            getTipoDeServicio_de_Orden = util.obtenerValorNoNulo(conPostgreSQL.getCampo("des_orden_tipo_de_servicio"))
        End If

        conPostgreSQL.closeConection()
    End Function

    Public Function existeOrden(ByVal idOrden As Long) As Boolean
        ' Reports True when any row with that id exists; only id_orden is selected, because the
        ' check needs nothing else.
        conPostgreSQL = New ClasesConexionGestionQuick.clsConectarPostgreSQL()
        conPostgreSQL.openConection()
        query = "SELECT o.id_orden "

        query = query + "FROM ordenes AS o "

        query = query + "WHERE o.id_orden = " & CStr(idOrden) & " "

        conPostgreSQL.consultas(query)
        If conPostgreSQL.estaVacio Then
            existeOrden = False
        Else
            existeOrden = True
        End If

        conPostgreSQL.closeConection()
    End Function

    Public Function existeCliente_en_Orden(ByVal idCliente As Long) As Boolean
        ' Reports True when at least one order references the customer, for example before that
        ' customer is removed.
        conPostgreSQL = New ClasesConexionGestionQuick.clsConectarPostgreSQL()
        conPostgreSQL.openConection()
        query = "SELECT o.id_orden "

        query = query + "FROM ordenes AS o "

        query = query + "WHERE o.fk_id_cliente = " & CStr(idCliente) & " "

        conPostgreSQL.consultas(query)
        If conPostgreSQL.estaVacio Then
            existeCliente_en_Orden = False
        Else
            existeCliente_en_Orden = True
        End If

        conPostgreSQL.closeConection()
    End Function


    Public Sub eliminarOrden(ByVal idOrden As Long)
        ' Deletes the row by id only; the in-memory fields keep their values.
        conPostgreSQL = New ClasesConexionGestionQuick.clsConectarPostgreSQL()
        conPostgreSQL.openConection()
        query = "DELETE FROM ordenes "
        query = query + "WHERE (id_orden = " & CStr(idOrden) & ")"
        conPostgreSQL.eliminacion(query)
        conPostgreSQL.closeConection()
    End Sub

    Public Function haSidoOrdenDevuelta(ByVal fechaDesde As String,
                                        ByVal fechaHasta As String,
                                        ByVal IDHerramienta As Long) As Boolean
        ' Reports True when the tool had at least one order of a repair-type service entered
        ' within the date range, inclusive of both whole days.
        conPostgreSQL = New ClasesConexionGestionQuick.clsConectarPostgreSQL()
        conPostgreSQL.openConection()

        query = "SELECT o.id_orden AS ""ID"", "
        query = query + "o.fec_ingreso_orden AS ""Fecha Ingreso"", "
        query = query + "o.fk_id_herramienta AS ""idHerramienta"" "
        query = query + "FROM ordenes AS o, "
        query = query + "ordenes_tipos_de_servicios AS ots "
        query = query + "WHERE o.fk_id_orden_tipo_de_servicio = ots.id_orden_tipo_de_servicio "
        ' Only service types marked es_reparacion count, so other service types for the same tool
        ' never make this True.
        query = query + "AND ots.es_reparacion = True "
        query = query + "AND o.fk_id_herramienta = " & CStr(IDHerramienta) & " "

        ' Widens the range to whole days: the start becomes midnight and the end becomes 23:59:59.
        ' Passing the same day twice therefore covers that full day. CDate raises an exception on
        ' unparseable text, and since both parameters are ByVal, the caller's strings are
        ' unchanged.
        fechaDesde = Format(CDate(fechaDesde), "yyyy-MM-dd") & " 00:00:00"
        fechaHasta = Format(CDate(fechaHasta), "yyyy-MM-dd") & " 23:59:59"

        query = query + "AND (o.fec_ingreso_orden BETWEEN '" & fechaDesde & "' AND '" & fechaHasta & "') "

        conPostgreSQL.consultas(query)
        If conPostgreSQL.estaVacio Then
            haSidoOrdenDevuelta = False
        Else
            haSidoOrdenDevuelta = True
        End If

        conPostgreSQL.closeConection()
    End Function

#End Region

#Region "METODOS PRIVADOS"

    ' Duplica las comillas simples para usar el texto dentro de un literal SQL
    Private Function textoSQL(ByVal texto As String) As String
        ' Nothing is returned unchanged. Concatenating Nothing with & in Visual Basic gives an
        ' empty string, so the caller still builds an empty literal.
        If texto Is Nothing Then
            Return texto
        End If
        ' Every apostrophe is doubled, so it's becomes it''s, which PostgreSQL reads back as it's.
        Return texto.Replace("'", "''")
    End Function

#End Region

End Class
