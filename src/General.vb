Option Strict Off
Option Explicit On

Imports Mono.Data.Sqlite
Imports System.Text.RegularExpressions

''' <summary>
''' Datos del programa: la base de datos (SQLite en el fichero que nombra ruta), el idioma y los
''' ajustes. Las pantallas leen con criterio y actualiza, y guardan con guardar_datos.
''' </summary>
Partial Module General
    Public ruta As String
    Public criterio As String
    Public dbDataSet As New DataSet
    Public dsTmp As New DataSet
    Public todoOk As Boolean

    ''' <summary>
    ''' El esquema de la base de datos, junto al programa.
    ''' </summary>
    Private Const esquema As String = "\elriRo.sql"

    ' Idioma: los textos de cada pantalla son filas de lanDs, en la columna idioma.
    Public lanDs As New DataSet
    Public idioma As String = "ES"
    Public langDef As String = Application.StartupPath & "\idioma.xml"
    ' Ajustes del programa, junto a Application.StartupPath.
    Public cfgFile As String = "\elriRo.xml"

    ''' <summary>
    ''' El conjunto de ajustes del programa, sin filas.
    ''' </summary>
    Public Function crearDs() As DataSet
        Dim ds As New DataSet("elriRo")
        ds.Tables.Add("Parametros")
        ds.Tables(0).Columns.Add("Language")
        Return ds
    End Function

    Private Function abreConexion(ByVal fichero As String) As SqliteConnection
        Dim con As New SqliteConnection("Data Source=" & fichero.Replace("\", IO.Path.DirectorySeparatorChar) & ";Version=3;")
        con.Open()
        Return con
    End Function

    ''' <summary>
    ''' Pasa el SQL de Jet al de SQLite: las fechas #MM/dd/yy# y #MM/dd/yyyy# al texto con que
    ''' se guardan (yyyy-MM-dd HH:mm:ss) y DELETE * FROM a DELETE FROM.
    ''' </summary>
    Private Function traduceSQL(ByVal sql As String) As String
        sql = Regex.Replace(sql, "#(\d{1,2})/(\d{1,2})/(\d{2}|\d{4})#", AddressOf fechaJet)
        Return Regex.Replace(sql, "DELETE\s+\*\s+FROM", "DELETE FROM", RegexOptions.IgnoreCase)
    End Function

    Private Function fechaJet(ByVal m As Match) As String
        Dim anio As Integer = CInt(m.Groups(3).Value)
        ' Como Jet: 00 a 29 son 2000 a 2029, 30 a 99 son 1930 a 1999.
        If m.Groups(3).Value.Length = 2 Then anio += IIf(anio < 30, 2000, 1900)
        Dim f As New Date(anio, CInt(m.Groups(1).Value), CInt(m.Groups(2).Value))
        Return "'" & f.ToString("yyyy-MM-dd HH:mm:ss", Globalization.CultureInfo.InvariantCulture) & "'"
    End Function

    Private Function creaComando(ByVal con As SqliteConnection, ByVal sql As String, ByVal valores() As Object) As SqliteCommand
        Dim cmd As SqliteCommand = con.CreateCommand()
        cmd.CommandText = traduceSQL(sql)
        If Not valores Is Nothing Then
            For Each v As Object In valores
                cmd.Parameters.Add(New SqliteParameter(DbType.Object, v))
            Next
        End If
        Return cmd
    End Function

    Private Function leeDatos(ByVal fichero As String, ByVal sql As String, ByVal valores() As Object) As DataSet
        Dim ds As New DataSet
        Using con As SqliteConnection = abreConexion(fichero)
            Using cmd As SqliteCommand = creaComando(con, sql, valores), da As New SqliteDataAdapter(cmd)
                da.Fill(ds)
            End Using
        End Using
        Return ds
    End Function

    ''' <summary>
    ''' Lee en dbDataSet (Tables(0)) lo que pide sql; los ? toman los valores dados.
    ''' </summary>
    Public Sub actualiza(ByVal sql As String, ByVal ParamArray valores() As Object)
        dbDataSet = leeDatos(ruta, sql, valores)
    End Sub

    Public Sub actualizaTmp(ByVal sql As String, ByVal ParamArray valores() As Object)
        dsTmp = leeDatos(ruta, sql, valores)
    End Sub

    ''' <summary>
    ''' Lee en dbDataSet desde otra base de datos.
    ''' </summary>
    Public Sub Conectar(ByVal fichero As String, ByVal sql As String)
        dbDataSet = leeDatos(fichero, sql, Nothing)
    End Sub

    Public Sub Ejecomand(ByVal sql As String, ByVal ParamArray valores() As Object)
        Using con As SqliteConnection = abreConexion(ruta), cmd As SqliteCommand = creaComando(con, sql, valores)
            cmd.ExecuteNonQuery()
        End Using
    End Sub

    Public Sub borrar_datos(ByVal fichero As String, ByVal sql As String)
        Using con As SqliteConnection = abreConexion(fichero), cmd As SqliteCommand = creaComando(con, sql, Nothing)
            cmd.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>
    ''' Guarda una fila en la tabla de sel: NUEVO la inserta; MODIFICA escribe sus valores sobre
    ''' las filas que sel devuelve. Las columnas que quedan DBNull no se escriben.
    ''' </summary>
    Public Sub guardar_datos(ByVal fila As DataRow, ByVal fichero As String, ByVal sel As String, ByVal modo As String)
        todoOk = False
        Try
            Using con As SqliteConnection = abreConexion(fichero)
                guardaFila(con, fila, sel, modo)
            End Using
            todoOk = True
        Catch ex As Exception
            MessageBox.Show(ex.Message, "elriRo.Net", MessageBoxButtons.OK)
        End Try
    End Sub

    ''' <summary>
    ''' Inserta todas las filas de ds en la tabla de sel.
    ''' </summary>
    Public Sub guardar_ds(ByVal ds As DataSet, ByVal fichero As String, ByVal sel As String, ByVal modo As String)
        todoOk = False
        Try
            Using con As SqliteConnection = abreConexion(fichero)
                Using tr As SqliteTransaction = con.BeginTransaction()
                    For Each fila As DataRow In ds.Tables(0).Rows
                        guardaFila(con, fila, sel, modo)
                    Next
                    tr.Commit()
                End Using
            End Using
            todoOk = True
        Catch ex As Exception
            MessageBox.Show(ex.Message, "elriRo.Net", MessageBoxButtons.OK)
        End Try
    End Sub

    Private Sub guardaFila(ByVal con As SqliteConnection, ByVal fila As DataRow, ByVal sel As String, ByVal modo As String)
        Dim m As Match = Regex.Match(sel, "^\s*SELECT\s+.+?\s+FROM\s+(\w+)(.*)$", RegexOptions.IgnoreCase Or RegexOptions.Singleline)
        Dim tabla As String = m.Groups(1).Value
        Dim resto As String = m.Groups(2).Value
        ' Solo las columnas que la tabla tiene y a las que se ha dado valor.
        Dim columnas As New List(Of String)
        Dim valores As New List(Of Object)
        Using info As SqliteCommand = creaComando(con, "PRAGMA table_info(" & tabla & ")", Nothing), rd As SqliteDataReader = info.ExecuteReader()
            While rd.Read()
                Dim nombre As String = rd("name")
                If fila.Table.Columns.Contains(nombre) AndAlso Not IsDBNull(fila(nombre)) Then
                    columnas.Add(nombre)
                    valores.Add(fila(nombre))
                End If
            End While
        End Using
        Dim sql As String
        If UCase(modo) = "NUEVO" Then
            sql = "INSERT INTO " & tabla & " (" & String.Join(", ", columnas.ToArray()) & ") VALUES (" & _
                String.Join(", ", columnas.ConvertAll(Function(c) "?").ToArray()) & ")"
        Else
            sql = "UPDATE " & tabla & " SET " & String.Join(", ", columnas.ConvertAll(Function(c) c & "=?").ToArray()) & _
                " WHERE rowid IN (SELECT rowid FROM " & tabla & resto & ")"
        End If
        Using cmd As SqliteCommand = creaComando(con, sql, valores.ToArray())
            cmd.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>
    ''' Crea la base de datos con el esquema que va junto al programa cuando el fichero no existe.
    ''' </summary>
    Public Sub compruebaNuevasTablas()
        Dim fichero As String = ruta.Replace("\", IO.Path.DirectorySeparatorChar)
        If IO.File.Exists(fichero) Then Exit Sub
        Dim sql As String = IO.File.ReadAllText((Application.StartupPath & esquema).Replace("\", IO.Path.DirectorySeparatorChar))
        Using con As SqliteConnection = abreConexion(fichero)
            Using cmd As SqliteCommand = con.CreateCommand()
                cmd.CommandText = sql
                cmd.ExecuteNonQuery()
            End Using
        End Using
    End Sub

End Module
