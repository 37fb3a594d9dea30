Imports Npgsql

''' <summary>
''' Rows that a test starts from, written to the test database with parameters, and reads of what
''' the program stored.
''' </summary>
Public Module Datos
    Private contador As Integer = 0

    Public Function Cadena() As String
        Return New ClasesConexionGestionQuick.clsConectarPostgreSQL().getStringConection()
    End Function

    ''' <summary>Runs sql with @p0, @p1, ... bound to valores and returns the first value.</summary>
    Public Function Valor(ByVal sql As String, ByVal ParamArray valores() As Object) As Object
        Using cn As New NpgsqlConnection(Cadena())
            cn.Open()
            Using cmd As New NpgsqlCommand(sql, cn)
                For i As Integer = 0 To valores.Length - 1
                    cmd.Parameters.AddWithValue("p" & i, If(valores(i), DBNull.Value))
                Next
                Return cmd.ExecuteScalar()
            End Using
        End Using
    End Function

    ''' <summary>Runs an INSERT and returns the new row's id, read from the column columna.</summary>
    Public Function Id(ByVal columna As String, ByVal sql As String, ByVal ParamArray valores() As Object) As Long
        Return CLng(Valor(sql & " RETURNING " & columna, valores))
    End Function

    ''' <summary>A name no other test uses.</summary>
    Public Function Unico(ByVal prefijo As String) As String
        contador += 1
        Return prefijo & " " & Date.Now.Ticks & contador
    End Function

    ''' <summary>A client with a category, as the client form requires.</summary>
    Public Function NuevoCliente() As Long
        Dim idCategoria As Long = Id("id_cliente_categoria", "INSERT INTO clientes_categorias (des_cliente_categoria) VALUES (@p0)", Unico("Categoria"))
        Return Id("id_cliente", "INSERT INTO clientes (des_cliente, tel_cliente, fk_id_tipo_iva, fk_id_cliente_categoria, fec_ing_cliente) VALUES (@p0, '', 1, @p1, now())", Unico("Cliente"), idCategoria)
    End Function

    ''' <summary>A tool of a new model with its brand, type and use, as the model form requires.</summary>
    Public Function NuevaHerramienta() As Long
        Dim idMarca As Long = Id("id_herramienta_modelo_marca", "INSERT INTO herramientas_modelos_marcas (des_herramienta_modelo_marca) VALUES (@p0)", Unico("Marca"))
        Dim idTipo As Long = Id("id_herramienta_modelo_tipo", "INSERT INTO herramientas_modelos_tipos (des_herramienta_modelo_tipo) VALUES (@p0)", Unico("Tipo"))
        Dim idUso As Long = Id("id_herramienta_modelo_uso", "INSERT INTO herramientas_modelos_usos (des_herramienta_modelo_uso) VALUES (@p0)", Unico("Uso"))
        Dim idModelo As Long = Id("id_herramienta_modelo", "INSERT INTO herramientas_modelos (cod_herramienta_modelo, des_herramienta_modelo, fk_id_herramienta_modelo_marca, fk_id_herramienta_modelo_tipo, fk_id_herramienta_modelo_uso) VALUES (@p0, 'Taladro', @p1, @p2, @p3)",
                                  Unico("M"), idMarca, idTipo, idUso)
        Return Id("id_herramienta", "INSERT INTO herramientas (nro_serie_herramienta, fk_id_herramienta_modelo) VALUES ('S1', @p0)", idModelo)
    End Function

    ''' <summary>A part of a brand of its own, as the parts list requires.</summary>
    Public Function NuevoRepuesto(ByVal codigo As String) As Long
        Dim marca As Long = Id("id_repuesto_marca", "INSERT INTO repuestos_marcas (des_repuesto_marca) VALUES (@p0)", Unico("Marca"))
        Return Id("id_repuesto", "INSERT INTO repuestos (cod_repuesto, des_repuesto, fk_id_repuesto_marca) VALUES (@p0, 'Carbon', @p1)", codigo, marca)
    End Function

    Public Function NuevoTecnico() As Long
        Return Id("id_tecnico", "INSERT INTO tecnicos (des_tecnico, habilitado) VALUES (@p0, true)", Unico("Tecnico"))
    End Function

    ''' <summary>An order in the initial state, with the given service type, promised today.</summary>
    Public Function NuevaOrden(ByVal servicio As String, Optional ByVal idCliente As Long = 0) As Long
        If idCliente = 0 Then idCliente = NuevoCliente()
        Return Id("id_orden", "INSERT INTO ordenes (fk_id_herramienta, fk_id_cliente, fk_id_orden_tipo_de_servicio, fk_id_orden_estado, fec_ingreso_orden, fec_prometido_orden, prioridad_orden, des_orden_tipo_de_servicio_inicial, diag_cliente_orden) " &
                  "VALUES (@p0, @p1, (SELECT id_orden_tipo_de_servicio FROM ordenes_tipos_de_servicios WHERE des_orden_tipo_de_servicio = @p2), (SELECT id_orden_estado FROM ordenes_estados WHERE inicial), now(), now(), '1', @p2, 'No enciende')",
                  NuevaHerramienta(), idCliente, servicio)
    End Function
End Module
