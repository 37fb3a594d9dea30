Imports ClasesConexionGestionQuick

''' <summary>The rules of clsConectarPostgreSQL that the program's classes rely on.</summary>
Public Class ConexionTests

    ''' <summary>
    ''' The query returns two rows, and the fields are read only after closeConection, so the rows
    ''' must stay in the object once the connection is closed. getCampo gives each value as text:
    ''' numeric 12.5 becomes "12.5", true becomes "True", and SQL NULL becomes Nothing rather than
    ''' an empty string.
    ''' </summary>
    <Fact>
    Public Sub LasFilasQuedanComoTextoDespuesDeCerrar()
        EnPantalla(Sub()
                       Dim con As New clsConectarPostgreSQL
                       Assert.True(con.openConection())
                       con.consultas("SELECT 12.5::numeric AS importe, NULL::text AS nada, true AS si, 7 AS idOrden UNION ALL SELECT 3, 'x', false, 8")
                       con.closeConection()
                       Assert.Equal(2, con.TotalFilas)
                       Assert.Equal("12.5", con.getCampo("importe"))
                       Assert.Null(con.getCampo("nada"))
                       Assert.Equal("True", con.getCampo("si"))
                       ' The same column is looked up as "IDORDEN", "idOrden" and "idorden", so
                       ' getCampo has to match field names without regard to case.
                       Assert.Equal("7", con.getCampo("IDORDEN"))
                       Assert.True(con.Siguiente())
                       Assert.Equal("8", con.getCampo("idOrden"))
                       ' Siguiente moves to row 2 (idOrden "8") and returns True. A second call
                       ' returns False, because there is no third row. While past the end,
                       ' getCampo returns Nothing. Primero then moves back to row 1, whose idOrden
                       ' is "7".
                       Assert.False(con.Siguiente())
                       Assert.Null(con.getCampo("idOrden"))
                       con.Primero()
                       Assert.Equal("7", con.getCampo("idorden"))
                   End Sub)
    End Sub

    ''' <summary>
    ''' consultas_DataSet returns its rows in a table named "TablaMultiple", and TotalFilas must
    ''' equal that table's row count. No row may be in the Added state, and every row must appear
    ''' among the original rows, so the rows come back with no pending changes.
    ''' </summary>
    <Fact>
    Public Sub ElDataSetTieneUnaTablaSinCambiosYCuentaSusFilas()
        EnPantalla(Sub()
                       Dim con As New clsConectarPostgreSQL
                       con.openConection()
                       Dim ds As DataSet = con.consultas_DataSet("SELECT des_orden_estado FROM ordenes_estados")
                       con.closeConection()
                       Assert.Equal(ds.Tables("TablaMultiple").Rows.Count, con.TotalFilas)
                       ' This holds only if the test database has at least two rows in
                       ' ordenes_estados.
                       Assert.True(con.TotalFilas >= 2)
                       Assert.Equal(0, ds.Tables("TablaMultiple").Select("", "", DataViewRowState.Added).Length)
                       Assert.Equal(ds.Tables("TablaMultiple").Rows.Count, ds.Tables("TablaMultiple").Select("", "", DataViewRowState.OriginalRows).Length)
                   End Sub)
    End Sub

    ''' <summary>
    ''' openConection reads its settings from config.ini next to the executable. This test turns the
    ''' port into 1, and openConection must then return False. The Finally writes the file back even
    ''' when the assertion fails, so later tests can still connect.
    ''' </summary>
    <Fact>
    Public Sub UnaConexionImposibleDevuelveFalso()
        EnPantalla(Sub()
                       Dim con As New clsConectarPostgreSQL
                       Dim archivo As String = Application.StartupPath & "/config.ini"
                       Dim original As String = IO.File.ReadAllText(archivo)
                       Try
                           ' The replacement changes the file only if it holds the exact text
                           ' "Port=5432". Otherwise the file stays as it was and the connection
                           ' may succeed.
                           IO.File.WriteAllText(archivo, original.Replace("Port=5432", "Port=1"))
                           Assert.False(con.openConection())
                       Finally
                           IO.File.WriteAllText(archivo, original)
                       End Try
                   End Sub)
    End Sub

End Class
