' Lists tool models joined to their type, usage and brand lookup tables, for grids and selection
' lists. getHerramientas_Modelos_DataSet returns display-named columns with an optional text
' filter, and getModelosCodigos_Herramientas_DataSet returns id and a "code - description" label.
' Each query method replaces conPostgreSQL, which is declared outside this class; the cursor
' methods then read whatever result that object last holds.
Imports ClasesConexionGestionQuick
Imports ClasesGestionQuick.mdlClasesSistema

Public Class clsHerramientas_Modelos

    Private query As String

    ''' <summary>
    ''' Returns the largest model id as text; the alias is folded to lowercase by PostgreSQL because
    ''' it is not quoted.
    ''' </summary>
    Public Function MaximoValor() As String

        conPostgreSQL = New ClasesConexionGestionQuick.clsConectarPostgreSQL
        conPostgreSQL.openConection()

        query = "SELECT MAX(id_herramienta_modelo) AS idHerramienta FROM herramientas_modelos"

        conPostgreSQL.consultas(query)
        conPostgreSQL.closeConection()

        Return conPostgreSQL.getCampo("idHerramienta")

    End Function

    Public Function getHerramientas_Modelos_DataSet( _
        Optional ByVal Filtro As String = "") As DataSet

        conPostgreSQL = New ClasesConexionGestionQuick.clsConectarPostgreSQL
        conPostgreSQL.openConection()

        ' ID is not quoted, so PostgreSQL names this column id, while the quoted aliases keep
        ' their exact spelling.
        query = "SELECT hm.id_herramienta_modelo AS ID, "
        query &= "hm.cod_herramienta_modelo AS ""Código"", "
        query &= "hm.des_herramienta_modelo AS ""Modelo"", "
        query &= "hm.garantia_herramienta_modelo AS ""Garantia"", "
        query &= "hm.precio_neto_herramienta_modelo AS ""$ Neto"", "
        query &= "hm.porc_iva_herramienta_modelo AS ""% IVA"", "
        query &= "hmt.des_herramienta_modelo_tipo AS ""Tipo"", "
        query &= "hmu.des_herramienta_modelo_uso AS ""Uso"", "
        query &= "hmm.des_herramienta_modelo_marca AS ""Marca"" "
        query &= "FROM herramientas_modelos hm, "
        query &= "herramientas_modelos_tipos hmt, "
        query &= "herramientas_modelos_marcas hmm, "
        query &= "herramientas_modelos_usos hmu "
        ' These conditions act as inner joins, so a model whose type, usage or brand row is
        ' missing is left out of the list.
        query &= "WHERE hm.fk_id_herramienta_modelo_tipo = hmt.id_herramienta_modelo_tipo "
        query &= "AND hm.fk_id_herramienta_modelo_uso = hmu.id_herramienta_modelo_uso "
        query &= "AND hm.fk_id_herramienta_modelo_marca = hmm.id_herramienta_modelo_marca "


        If Filtro <> "" Then
            ' Numeric columns are cast with text() so LIKE can match them, for example a filter of
            ' 21 matches a VAT percentage of 21.
            Filtro = "%" & Replace(Filtro, "'", "''") & "%"
            query &= "AND ((hm.des_herramienta_modelo LIKE '" & Filtro & "') "
            query &= "or (text(hm.garantia_herramienta_modelo) LIKE '" & Filtro & "') "
            query &= "or (hm.cod_herramienta_modelo LIKE '" & Filtro & "') "
            query &= "or (text(hm.porc_iva_herramienta_modelo) LIKE '" & Filtro & "') "
            query &= "or (hmt.des_herramienta_modelo_tipo LIKE '" & Filtro & "') "
            query &= "or (hmm.des_herramienta_modelo_marca LIKE '" & Filtro & "') "
            query &= "or (hmu.des_herramienta_modelo_uso LIKE '" & Filtro & "')) "
        End If

        query &= "ORDER BY hm.des_herramienta_modelo "

        getHerramientas_Modelos_DataSet = _
            conPostgreSQL.consultas_DataSet(query)

        conPostgreSQL.closeConection()

    End Function

    ''' <summary>
    ''' The label joins code and description with ' - ', so code A1 and description Drill give "A1 -
    ''' Drill"; under PostgreSQL || a NULL in either part makes the whole label NULL.
    ''' </summary>
    Public Function getModelosCodigos_Herramientas_DataSet() As DataSet

        conPostgreSQL = New ClasesConexionGestionQuick.clsConectarPostgreSQL
        conPostgreSQL.openConection()

        query = "SELECT hm.id_herramienta_modelo AS ""ID"", "
        query &= "hm.cod_herramienta_modelo "
        query &= "|| ' - ' || "
        query &= "hm.des_herramienta_modelo AS ""Modelo"" "
        query &= "FROM herramientas_modelos AS hm "
        query &= "ORDER BY hm.cod_herramienta_modelo "

        getModelosCodigos_Herramientas_DataSet = _
            conPostgreSQL.consultas_DataSet(query)

        conPostgreSQL.closeConection()

    End Function

    ''' <summary>
    ''' Moves to the next row of the last result loaded into conPostgreSQL.
    ''' </summary>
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
        Return conPostgreSQL.TotalFilas
    End Function

End Class
