' Runs list queries over the proveedores table: the highest id, a sorted and optionally filtered
' grid of suppliers joined with their IVA type, and distinct lists of neighbourhoods, localities
' and provinces. Each query method assigns a new clsConectarPostgreSQL to the shared
' conPostgreSQL, opens it, runs its SQL and closes it. The navigation methods at the end run no
' query of their own; they act on whatever conPostgreSQL currently refers to. They must therefore
' follow the query whose results they walk, with no other database call from this class or any
' other in between.
Imports System.Data.Sql
Imports System.Data.SqlClient
Imports ClasesConexionGestionQuick
Imports ClasesConexionGestionQuick.clsConectarPostgreSQL
Imports System.Data.OleDb

Public Class clsProveedores

    Private query As String

    ''' <summary>
    ''' Same quote doubling as in clsProveedor. It does not escape % or _, so those characters in a
    ''' filter still act as LIKE wildcards.
    ''' </summary>
    Private Function textoSQL(ByVal valor As String) As String
        Return Replace(valor, "'", "''")
    End Function

    ''' <summary>
    ''' Returns the largest id_proveedor exactly as getCampo gives it, without any null-replacing
    ''' helper. On an empty table MAX yields SQL NULL. The value is read after closeConection, from
    ''' the same conPostgreSQL instance.
    ''' </summary>
    Public Function MaximoValor() As String

        conPostgreSQL = New clsConectarPostgreSQL()
        Call conPostgreSQL.openConection()

        query = "SELECT MAX(id_proveedor) AS idProveedor FROM Proveedores"

        Call conPostgreSQL.consultas(query)

        Call conPostgreSQL.closeConection()

        MaximoValor = conPostgreSQL.getCampo("idProveedor")

    End Function


    ''' <summary>
    ''' Builds the supplier grid with display column headings. The double-quoted aliases keep
    ''' accents, spaces, dots and capitals that PostgreSQL would otherwise fold or reject. Suppliers
    ''' whose fk_id_tipo_iva has no tipos_iva row are left out by the join.
    ''' </summary>
    Public Function getProveedores_DataSet(Optional ByVal Filtro As String = "") As DataSet


        conPostgreSQL = New clsConectarPostgreSQL()
        Call conPostgreSQL.openConection()

        query = "SELECT p.id_proveedor AS ID, "
        query = query & "p.des_proveedor AS ""Descripción"", "
        query = query & "p.dir_proveedor AS ""Dirección"", "
        query = query & "p.barrio_proveedor AS ""Barrio"", "
        query = query & "p.tel_proveedor AS ""Telefono"", "
        query = query & "p.cel_proveedor AS ""Celular"", "
        query = query & "p.mail_proveedor AS ""Mail"", "
        query = query & "p.cp_proveedor AS ""C.P."", "
        query = query & "p.loc_proveedor AS ""Localidad"", "
        query = query & "p.prov_proveedor AS ""Provincia"", "
        query = query & "p.cuit_proveedor AS ""CUIT"", "
        query = query & "p.ib_proveedor AS ""Ing. Brutos"", "
        query = query & "p.fec_ing_proveedor AS ""Ingreso"", "
        query = query & "ti.des_tipo_iva AS ""sit. IVA"" "
        query = query & "FROM proveedores AS p, "
        query = query & "tipos_iva AS ti "
        query = query & "WHERE p.fk_id_tipo_iva = ti.id_tipo_iva "
        ' A non-empty Filtro is wrapped in % so it matches anywhere inside any listed column; for
        ' example, sur becomes %sur% and matches a barrio of Zona sur. LIKE is case-sensitive in
        ' PostgreSQL, and fec_ing_proveedor is not searched.
        If (Filtro <> "") Then
            Filtro = "%" & textoSQL(Filtro) & "%"

            query = query & "AND ((p.des_proveedor LIKE '" & Filtro & "') "
            query = query & "or (p.dir_proveedor LIKE '" & Filtro & "') "
            query = query & "or (p.barrio_proveedor LIKE '" & Filtro & "') "
            query = query & "or (p.tel_proveedor LIKE '" & Filtro & "') "
            query = query & "or (p.cel_proveedor LIKE '" & Filtro & "') "
            query = query & "or (p.mail_proveedor LIKE '" & Filtro & "') "
            query = query & "or (p.loc_proveedor LIKE '" & Filtro & "') "
            query = query & "or (p.cp_proveedor LIKE '" & Filtro & "') "
            query = query & "or (p.prov_proveedor LIKE '" & Filtro & "') "
            query = query & "or (p.cuit_proveedor LIKE '" & Filtro & "') "
            query = query & "or (p.ib_proveedor LIKE '" & Filtro & "') "
            query = query & "or (ti.des_tipo_iva LIKE '" & Filtro & "')) "

        End If
        query = query & "ORDER BY p.des_proveedor "

        ' The DataSet is taken before closeConection runs, whereas MaximoValor reads its value
        ' after the close.
        getProveedores_DataSet = conPostgreSQL.consultas_DataSet(query)

        Call conPostgreSQL.closeConection()

    End Function

    Public Function getDescripcion_Proveedores_DataSet() As DataSet


        conPostgreSQL = New clsConectarPostgreSQL()
        Call conPostgreSQL.openConection()

        query = "SELECT p.id_proveedor AS ID, "
        query = query & "p.des_proveedor AS ""Proveedor"" "
        query = query & "FROM proveedores AS p "
        query = query & "ORDER BY p.des_proveedor "

        getDescripcion_Proveedores_DataSet = conPostgreSQL.consultas_DataSet(query)

        Call conPostgreSQL.closeConection()

    End Function

    ''' <summary>
    ''' DISTINCT drops only exact duplicates, so values that differ in case or spacing appear
    ''' separately. The locality and province methods below follow the same pattern on their own
    ''' columns.
    ''' </summary>
    Public Function getBarrios_de_Proveedores_DataSet() As DataSet

        conPostgreSQL = New clsConectarPostgreSQL()
        Call conPostgreSQL.openConection()

        query = "SELECT DISTINCT p.barrio_proveedor AS Barrio "
        query = query & "FROM proveedores p "
        query = query & "ORDER BY p.barrio_proveedor "

        getBarrios_de_Proveedores_DataSet = conPostgreSQL.consultas_DataSet(query)

        Call conPostgreSQL.closeConection()

    End Function

    Public Function getLocalidades_de_Proveedores_DataSet() As DataSet

        conPostgreSQL = New clsConectarPostgreSQL()
        Call conPostgreSQL.openConection()

        query = "SELECT DISTINCT p.loc_proveedor AS Localidad "
        query = query & "FROM proveedores p "
        query = query & "ORDER BY p.loc_proveedor "

        getLocalidades_de_Proveedores_DataSet = conPostgreSQL.consultas_DataSet(query)

        Call conPostgreSQL.closeConection()

    End Function

    Public Function getProvincias_de_Proveedores_DataSet() As DataSet

        conPostgreSQL = New clsConectarPostgreSQL()
        Call conPostgreSQL.openConection()

        query = "SELECT DISTINCT p.prov_proveedor AS Provincia "
        query = query & "FROM proveedores p "
        query = query & "ORDER BY p.prov_proveedor "

        getProvincias_de_Proveedores_DataSet = conPostgreSQL.consultas_DataSet(query)

        Call conPostgreSQL.closeConection()

    End Function

    ''' <summary>
    ''' Moves to the next row of the most recent query run through conPostgreSQL by any class. The
    ''' Boolean comes straight from conPostgreSQL.Siguiente.
    ''' </summary>
    Public Function siguiente() As Boolean
        siguiente = conPostgreSQL.Siguiente()
    End Function

    Public Function estaVacio() As Boolean
        estaVacio = conPostgreSQL.estaVacio()
    End Function

    Public Sub primero()
        conPostgreSQL.Primero()
    End Sub

    ''' <summary>
    ''' Returns conPostgreSQL.TotalFilas for that same shared, most recent query.
    ''' </summary>
    Public Function CantidadRegistros() As Long
        CantidadRegistros = conPostgreSQL.TotalFilas
    End Function

End Class
