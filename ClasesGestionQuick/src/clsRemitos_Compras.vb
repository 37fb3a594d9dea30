' Runs list queries over Remitos_Compras joined with Proveedores and lets the caller walk the
' result rows through the shared conPostgreSQL object. getRemitos_Compras and getPuntosDeCompra
' load rows, which are then read with siguiente, primero, estaVacio, CantidadRegistros and the two
' field getters. All of those act on whichever query ran last. getRemitos_Compras_DataSet instead
' returns a DataSet with display column names, and MaximoValor returns the highest id as text.
Imports System.Data.SqlClient

Public Class clsRemitos_Compras

    Dim query As String
    Dim util As New clsUtilidades

    ' ============================================================================================
    ' trae el maximoValor de la clave primaria 
    ' ============================================================================================
    Public Function MaximoValor() As String
        conPostgreSQL = New ClasesConexionGestionQuick.clsConectarPostgreSQL()
        conPostgreSQL.openConection()

        ' MAX covers every row, 'anulado' included. The value is read after closing, from the same
        ' object.
        query = "SELECT MAX(id_remito_compra) AS id_remito_compra FROM Remitos_Compras"
        conPostgreSQL.consultas(query)

        conPostgreSQL.closeConection()

        Return conPostgreSQL.getCampo("id_remito_compra")
    End Function
    ' ============================================================================================
    ' traer todas las remitos
    ' ============================================================================================
    Public Sub getRemitos_Compras(Optional ByVal Filtro As String = "")
        conPostgreSQL = New ClasesConexionGestionQuick.clsConectarPostgreSQL()
        conPostgreSQL.openConection()

        query = "SELECT "
        query += "rc.id_remito_compra, "
        query += "rc.fec_remito_compra, "
        query += "rc.nro_remito_compra, "
        query += "rc.nro_suc_remito_compra, "
        query += "rc.obs_remito_compra, "
        query += "rc.fk_id_proveedor, "
        query += "p.des_proveedor "
        query += "FROM Remitos_Compras AS rc, "
        query += "Proveedores AS p "
        query += "WHERE rc.fk_id_proveedor = p.id_proveedor "

        ' The filter is wrapped in % for a substring match, and its single quotes are doubled.
        ' text() turns the numbers into strings so LIKE applies; for example, filter 12 matches
        ' numbers 12, 120 and 312. PostgreSQL LIKE is case sensitive, so supplier names must match
        ' in case. Rows of any estado are returned.
        If Filtro <> "" Then
            Filtro = "%" & Replace(Filtro, "'", "''") & "%"
            query += "AND ((text(rc.nro_remito_compra) LIKE '" & Filtro & "') "
            query += "or (text(rc.nro_suc_remito_compra) LIKE '" & Filtro & "') "
            query += "or (rc.obs_remito_compra LIKE '" & Filtro & "') "
            query += "or (p.des_proveedor LIKE '" & Filtro & "')) "
        End If

        query += "ORDER BY rc.fec_remito_compra"

        conPostgreSQL.consultas(query)
        conPostgreSQL.closeConection()
    End Sub
    Public Sub getPuntosDeCompra()
        conPostgreSQL = New ClasesConexionGestionQuick.clsConectarPostgreSQL()
        conPostgreSQL.openConection()

        ' One row per distinct branch number, read afterwards with getnro_suc_remito_compra.
        query = "SELECT "
        query += "rc.nro_suc_remito_compra "
        query += "FROM Remitos_Compras AS rc "
        query += "GROUP BY "
        query += "rc.nro_suc_remito_compra"

        conPostgreSQL.consultas(query)
        conPostgreSQL.closeConection()
    End Sub

    Public Function getRemitos_Compras_DataSet(Optional ByVal fechaDesde As String = "", Optional ByVal fechaHasta As String = "", _
                                       Optional ByVal FiltroNroRemitoCompra As String = "", Optional ByVal FiltroProveedor As String = "") As DataSet

        conPostgreSQL = New ClasesConexionGestionQuick.clsConectarPostgreSQL()
        conPostgreSQL.openConection()
        ' The Finally closes the connection even when building or running the query throws.
        ' openConection sits before the Try, so a failed open is not covered.
        Try

        query = "SELECT "
        query += "rc.id_remito_compra AS ID, "
        query += "rc.fec_remito_compra AS Fecha, "
        ' Shows branch and number as one text with no zero padding; for example, branch 2 and
        ' number 15 give 2-15.
        query += "(CAST(rc.nro_suc_remito_compra AS VARCHAR(4)) || '-' || CAST(rc.nro_remito_compra AS VARCHAR(8))) AS Remito, "
        query += "p.des_proveedor AS Proveedor, "
        query += "rc.obs_remito_compra AS Obsercaciones, "
        query += "rc.estado_remito_compra AS Estado "
        query += "FROM Remitos_Compras AS rc, "
        query += "Proveedores AS p "
        query += "WHERE rc.fk_id_proveedor = p.id_proveedor "


        If FiltroProveedor <> "" Then
            FiltroProveedor = "%" & Replace(FiltroProveedor, "'", "''") & "%"
            query += "AND ((p.des_proveedor LIKE '" & FiltroProveedor & "') "
            query += "OR (p.nom_fan_proveedor LIKE '" & FiltroProveedor & "')) "
        End If

        If FiltroNroRemitoCompra <> "" Then
            ' A non-numeric number filter is dropped without error and adds no condition.
            If util.esNumero(FiltroNroRemitoCompra) Then
                query += "AND (rc.nro_remito_compra = " & FiltroNroRemitoCompra & ") "
            End If
        End If

        ' The range applies only when both ends are given. The added times stretch it over whole
        ' days, so the same date at both ends covers 00:00:00 to 23:59:59. CDate throws on text
        ' that is not a date.
        If fechaDesde <> "" And fechaHasta <> "" Then
            fechaDesde = Format(CDate(fechaDesde), "yyyy-MM-dd") & " 00:00:00"
            fechaHasta = Format(CDate(fechaHasta), "yyyy-MM-dd") & " 23:59:59"
            query += "AND (rc.fec_remito_compra BETWEEN '" & fechaDesde & "' AND '" & fechaHasta & "') "
        End If

        query += "ORDER BY rc.fec_remito_compra"

        getRemitos_Compras_DataSet = conPostgreSQL.consultas_DataSet(query)

        Finally
            conPostgreSQL.closeConection()
        End Try
    End Function


    Public Function getid_remito_compra() As Long
        ' Reads the current row of the last query run through conPostgreSQL.
        Return conPostgreSQL.getCampo("id_remito_compra")
    End Function
    Public Function getnro_suc_remito_compra() As Integer
        Return conPostgreSQL.getCampo("nro_suc_remito_compra")
    End Function

    Public Function siguiente() As Boolean
        Return conPostgreSQL.Siguiente()
    End Function

    Public Function estaVacio() As Boolean
        Return conPostgreSQL.estaVacio()
    End Function

    Public Sub primero()
        conPostgreSQL.Primero()
    End Sub

    Public Function CantidadRegistros() As Long

        ' Counts the rows of the last query run through conPostgreSQL.
        Return conPostgreSQL.TotalFilas

    End Function
End Class
