Imports Npgsql

''' <summary>
''' Connection to the system's PostgreSQL database. Each caller opens it, runs one statement and
''' closes it; a statement that fails closes it before the error goes on. The rows of the last
''' query stay in memory, so they are read after closeConection.
''' The connection string is section [BaseDeDatos] of config.ini, keys strConexion1, strConexion2,
''' ... joined in order. A statement may take values: @p0, @p1, ... are the values after it, in order.
''' </summary>
Public Class clsConectarPostgreSQL

    Private Declare Function GetPrivateProfileString Lib "kernel32" _
            Alias "GetPrivateProfileStringA" ( _
                    ByVal lpApplicationName As String, _
                    ByVal lpKeyName As String, _
                    ByVal lpDefault As String, _
                    ByVal lpReturnedString As String, _
                    ByVal nSize As Integer, _
                    ByVal lpFileName As String) As Integer

    Private conexion As NpgsqlConnection
    Private tabla As New DataTable
    Private intFila As Integer = 0
    Private intTotalFilas As Long = 0

    Public Function getStringConection() As String
        Dim strConexion As String = ""
        Dim intParte As Integer = 1
        Do
            Dim strValor As String = Space$(1024)
            Dim intLargo As Integer = GetPrivateProfileString("BaseDeDatos", "strConexion" & intParte, "", _
                                                              strValor, strValor.Length, _
                                                              System.Windows.Forms.Application.StartupPath & "\config.ini")
            If intLargo = 0 Then Exit Do
            strConexion &= strValor.Substring(0, intLargo)
            intParte += 1
        Loop
        Return strConexion
    End Function

    Public Function openConection() As Boolean
        Try
            conexion = New NpgsqlConnection(getStringConection())
            conexion.Open()
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    Public Sub closeConection()
        If conexion IsNot Nothing Then conexion.Close()
    End Sub

    Public Sub consultas(ByVal query As String, ByVal ParamArray valores() As Object)
        tabla = New DataTable
        Try
            Using adaptador As New NpgsqlDataAdapter(query, conexion)
                agregarValores(adaptador.SelectCommand, valores)
                adaptador.Fill(tabla)
            End Using
        Catch
            closeConection()
            Throw
        End Try
        restaurarNombres(query, tabla)
        intFila = 0
        intTotalFilas = tabla.Rows.Count
    End Sub

    Public Function consultas_DataSet(ByVal query As String) As DataSet
        Dim myDataSet As New DataSet
        Try
            Using adaptador As New NpgsqlDataAdapter(query, conexion)
                adaptador.Fill(myDataSet, "TablaMultiple")
            End Using
        Catch
            closeConection()
            Throw
        End Try
        restaurarNombres(query, myDataSet.Tables("TablaMultiple"))
        AddHandler myDataSet.Tables("TablaMultiple").ColumnChanging, AddressOf blancoComoVacio
        intTotalFilas = myDataSet.Tables("TablaMultiple").Rows.Count
        Return myDataSet
    End Function

    ''' <summary>
    ''' The screens write an empty value back into a grid's row as " ", as the getters give it: a
    ''' column that is not text (a date, a number) takes it as empty.
    ''' </summary>
    Private Sub blancoComoVacio(ByVal sender As Object, ByVal e As DataColumnChangeEventArgs)
        If e.Column.DataType IsNot GetType(String) AndAlso TypeOf e.ProposedValue Is String AndAlso CStr(e.ProposedValue).Trim() = "" Then e.ProposedValue = DBNull.Value
    End Sub

    ''' <summary>
    ''' PostgreSQL folds unquoted aliases to lower case ("AS ID" comes back as "id"). Each column
    ''' takes back the case its alias has in the query, since the screens look grid columns up
    ''' by that name.
    ''' </summary>
    Private Sub restaurarNombres(ByVal query As String, ByVal unaTabla As DataTable)
        For Each columna As DataColumn In unaTabla.Columns
            Dim coincidencia As Match = Regex.Match(query, "\bAS\s+(" & Regex.Escape(columna.ColumnName) & ")(?![\w""])", RegexOptions.IgnoreCase)
            If coincidencia.Success Then columna.ColumnName = coincidencia.Groups(1).Value
        Next
    End Sub

    Public Sub insercion(ByVal query As String)
        ejecutar(query)
    End Sub

    Public Sub actualizacion(ByVal query As String, ByVal ParamArray valores() As Object)
        ejecutar(query, valores)
    End Sub

    Public Sub eliminacion(ByVal query As String)
        ejecutar(query)
    End Sub

    Private Sub ejecutar(ByVal query As String, ByVal ParamArray valores() As Object)
        Try
            Using comando As New NpgsqlCommand(query, conexion)
                agregarValores(comando, valores)
                comando.ExecuteNonQuery()
            End Using
        Catch
            closeConection()
            Throw
        End Try
    End Sub

    Private Sub agregarValores(ByVal comando As NpgsqlCommand, ByVal valores() As Object)
        For i As Integer = 0 To valores.Length - 1
            comando.Parameters.AddWithValue("p" & i, valores(i))
        Next
    End Sub

    ''' <summary>
    ''' The current row's value as text in the current culture; Nothing for NULL or when there is
    ''' no row. The column name is looked up ignoring case.
    ''' </summary>
    Public Function getCampo(ByVal nombre As String) As String
        If intFila >= tabla.Rows.Count Then Return Nothing
        Dim valor As Object = tabla.Rows(intFila).Item(nombre)
        If IsDBNull(valor) Then Return Nothing
        Return Convert.ToString(valor)
    End Function

    Public Function estaVacio() As Boolean
        Return tabla.Rows.Count = 0
    End Function

    Public Function TotalFilas() As Long
        Return intTotalFilas
    End Function

    Public Function Siguiente() As Boolean
        If intFila < tabla.Rows.Count Then intFila += 1
        Return intFila < tabla.Rows.Count
    End Function

    Public Sub Primero()
        intFila = 0
    End Sub

End Class
