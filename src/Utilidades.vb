Option Strict Off
Option Explicit On

''' <summary>
''' Valores que se pasan las pantallas, conversiones de textos, números y fechas, el DNI, los
''' campos de las fichas, los permisos, las búsquedas en la base de datos y los datos del INE.
''' Las búsquedas leen aparte: no tocan dbDataSet ni dsTmp, que las pantallas siguen leyendo.
''' </summary>
Partial Module General
    ' Valores que una pantalla deja para la que abre o para la que la llamó.
    Public tipoLista As Short
    Public DatoBusqueda As String = ""
    Public NuevaReserva As Boolean
    Public FechaReserva As Date
    Public HabitacionSelec As String = ""
    Public xReserva, xNombre, xApellido, xHab As String
    ' Banderas de CFG, leídas al arrancar y al guardar los datos del hotel.
    Public xgestHotel As Boolean
    Public wifi As Boolean
    ''' <summary>
    ''' Permisos del usuario: un "1" o un "0" por opción (ver compruebaPermisos).
    ''' </summary>
    Public permisos As String = ""
    ''' <summary>
    ''' Si se comprueba la letra de los DNI en los partes de viajeros.
    ''' </summary>
    Public CompruebaDNI As Boolean = True

    ' Datos del INE, junto al programa: países y provincias e islas (las filas en Tables(1)).
    Public dsINEPais As New DataSet
    Public dsINEProv As New DataSet
    Private Const ficheroINEPais As String = "\INEPaises.xml"
    Private Const ficheroINEProv As String = "\INEProvincias.xml"

    ' Primera fila del idioma con los nombres de los meses (enero ... diciembre).
    Private Const filaEnero As Short = 306
    Private Const letrasDNI As String = "TRWAGMYFPDXBNJZSQVHLCKE"
    ' Campos que pueden quedar vacíos en las fichas que pasan por compruebaCampos: fax, correo,
    ' web y logotipo del hotel y la publicidad de las facturas.
    Private Const camposOpcionales As String = ";txtFax;txtEmail;txtWeb;txtLogo;txtPublicidad;"

    '--- Textos y números ---------------------------------------------------------------------

    ''' <summary>
    ''' Un valor vacío o nulo pasa a ser "-", la marca de campo sin dato.
    ''' </summary>
    Public Function novacia(ByVal valor As Object) As String
        If IsDBNull(valor) OrElse Len(CStr(valor)) = 0 Then Return "-"
        Return CStr(valor)
    End Function

    ''' <summary>
    ''' Un nulo de la base de datos pasa a ser "".
    ''' </summary>
    Public Function compruebaNull(ByVal valor As Object) As String
        If IsDBNull(valor) Then Return ""
        Return CStr(valor)
    End Function

    ''' <summary>
    ''' El número escrito en un texto, con coma o con punto decimal ("12,5" y "12.5" dan 12.5).
    ''' </summary>
    Public Function StrToDouble(ByVal texto As String) As Double
        Return Val(Replace(texto, ",", "."))
    End Function

    ''' <summary>
    ''' El número escrito con coma o punto, de nuevo como texto con el separador del sistema.
    ''' </summary>
    Public Function StrToStr(ByVal texto As String) As String
        Return CStr(StrToDouble(texto))
    End Function

    '--- Fechas -----------------------------------------------------------------------------------

    ''' <summary>
    ''' La fecha como texto yyyyMMdd, como se guarda en Clientes y PartesViajeros y la toman el
    ''' fichero de la policía y las tarjetas.
    ''' </summary>
    Public Function ConvierteFecha(ByVal fecha As Date) As String
        Return Format(fecha, "yyyyMMdd")
    End Function

    ''' <summary>
    ''' Un texto yyyyMMdd como fecha corta para una caja de texto; un texto vacío da "".
    ''' </summary>
    Public Function convierteTxtFecha(ByVal fecha As String) As String
        If Len(fecha) < 8 Then Return ""
        Return DateSerial(Val(Mid(fecha, 1, 4)), Val(Mid(fecha, 5, 2)), Val(Mid(fecha, 7, 2))).ToShortDateString
    End Function

    ''' <summary>
    ''' La hora como texto HHmm ("1200").
    ''' </summary>
    Public Function ConvierteHora(ByVal hora As Date) As String
        Return Format(hora, "HHmm")
    End Function

    ''' <summary>
    ''' El número con tres cifras: 7 da "007".
    ''' </summary>
    Public Function devuelveTres(ByVal numero As Integer) As String
        Return Format(numero, "000")
    End Function

    ''' <summary>
    ''' El nombre del mes (1 a 12) en el idioma elegido.
    ''' </summary>
    Public Function nombreMes(ByVal mes As Short) As String
        Return lanDs.Tables(0).Rows(filaEnero + mes - 1).Item(idioma)
    End Function

    '--- DNI ----------------------------------------------------------------------------------------

    ''' <summary>
    ''' El NIF de un número de DNI: sus ocho cifras y la letra del resto de dividirlo entre 23.
    ''' </summary>
    Public Function NIF(ByVal numero As Long) As String
        Return Format(numero, "00000000") & Mid(letrasDNI, numero Mod 23 + 1, 1)
    End Function

    ''' <summary>
    ''' Las cifras de un documento escrito, sin sus letras.
    ''' </summary>
    Public Function RecortaDNI(ByVal documento As String) As String
        Dim i As Short
        Dim cifras As String = ""
        For i = 1 To Len(documento)
            If Mid(documento, i, 1) Like "#" Then cifras &= Mid(documento, i, 1)
        Next
        Return cifras
    End Function

    ''' <summary>
    ''' Un número de DNI escrito sin letra (solo cifras, hasta ocho) pasa a ser su NIF; cualquier
    ''' otro documento queda como está.
    ''' </summary>
    Public Function ConvierteNIF(ByVal documento As String) As String
        If Len(documento) > 0 And Len(documento) <= 8 And Not documento Like "*[!0-9]*" Then
            Return NIF(CLng(documento))
        End If
        Return documento
    End Function

    '--- Fichas y permisos --------------------------------------------------------------------------

    ''' <summary>
    ''' Vacía los campos de entrada de la ficha (cajas de texto, combos y casillas, también dentro
    ''' de marcos); las listas de los combos se quedan.
    ''' </summary>
    Public Sub borraFicha(ByVal ficha As Control)
        For Each c As Control In ficha.Controls
            If TypeOf c Is TextBox Then
                c.Text = ""
            ElseIf TypeOf c Is ComboBox Then
                CType(c, ComboBox).SelectedIndex = -1
                c.Text = ""
            ElseIf TypeOf c Is CheckBox Then
                CType(c, CheckBox).Checked = False
            ElseIf esMarco(c) Then
                borraFicha(c)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Si están rellenos los campos obligatorios de la ficha: toda caja de texto o combo visible,
    ''' menos los de camposOpcionales.
    ''' </summary>
    Public Function compruebaCampos(ByVal ficha As Control) As Boolean
        For Each c As Control In ficha.Controls
            If TypeOf c Is TextBox Or TypeOf c Is ComboBox Then
                If c.Visible And Len(c.Text) = 0 And InStr(camposOpcionales, ";" & c.Name & ";") = 0 Then Return False
            ElseIf esMarco(c) Then
                If Not compruebaCampos(c) Then Return False
            End If
        Next
        Return True
    End Function

    Private Function esMarco(ByVal c As Control) As Boolean
        Return TypeOf c Is GroupBox Or TypeOf c Is Panel Or TypeOf c Is TabControl
    End Function

    ''' <summary>
    ''' Si el usuario tiene la opción n (la n-ésima cifra de permisos es "1"): 1 configuración,
    ''' 3 contratos, 4 listados, 5 facturación y partes de policía, 6 operaciones del día.
    ''' </summary>
    Public Function compruebaPermisos(ByVal opcion As Short) As Boolean
        Return Mid(permisos, opcion, 1) = "1"
    End Function

    '--- Búsquedas ----------------------------------------------------------------------------------

    ' Lee sin tocar dbDataSet ni dsTmp, que la pantalla que abre una lista puede seguir leyendo.
    Public Function leeTabla(ByVal sql As String, ByVal ParamArray valores() As Object) As DataTable
        Return leeDatos(ruta, sql, valores).Tables(0)
    End Function

    ''' <summary>
    ''' Un campo de los datos del hotel (CFG); puede ser nulo.
    ''' </summary>
    Public Function Lee_cfg(ByVal campo As String) As Object
        Return leeTabla("SELECT * FROM CFG").Rows(0).Item(campo)
    End Function

    ''' <summary>
    ''' Un campo de la fila de Seg; puede ser nulo.
    ''' </summary>
    Public Function Lee_Seg(ByVal campo As String) As Object
        Return leeTabla("SELECT * FROM Seg").Rows(0).Item(campo)
    End Function

    ''' <summary>
    ''' La descripción de un tipo de habitación: las habitaciones guardan su posición en la
    ''' lista de TipoHab más uno.
    ''' </summary>
    Public Function buscaTipoHab(ByVal tipo As Short) As String
        Return leeTabla("SELECT Descripcion FROM TipoHab").Rows(tipo - 1).Item("Descripcion")
    End Function

    ''' <summary>
    ''' La descripción de una temporada, por su posición en la lista de Temporadas (la primera
    ''' es 1); 0, sin temporada, da " ", la línea en blanco de la lista de frmAddLinea.
    ''' </summary>
    Public Function buscaDesTemporada(ByVal temporada As Short) As String
        If temporada = 0 Then Return " "
        Return leeTabla("SELECT Descripcion FROM Temporadas").Rows(temporada - 1).Item("Descripcion")
    End Function

    ''' <summary>
    ''' El descuento de un tipo de cliente por su descripción (0 si no está).
    ''' </summary>
    Public Function buscaDtoPorTipo(ByVal descripcion As String) As Double
        Dim t As DataTable = leeTabla("SELECT Descuento FROM TipoCli WHERE Descripcion=?", descripcion)
        If t.Rows.Count = 0 Then Return 0
        Return t.Rows(0).Item("Descuento")
    End Function

    ''' <summary>
    ''' La descripción de una forma de pago ("" si no está).
    ''' </summary>
    Public Function buscaDesFormaPago(ByVal codigo As Short) As String
        Dim t As DataTable = leeTabla("SELECT Descripcion FROM FormaPago WHERE codigo=?", codigo)
        If t.Rows.Count = 0 Then Return ""
        Return t.Rows(0).Item("Descripcion")
    End Function

    ''' <summary>
    ''' El código del contrato que tiene ese nombre (el que guardan las reservas); "" si no está.
    ''' </summary>
    Public Function buscaCodContrato(ByVal nombre As String) As String
        Dim t As DataTable = leeTabla("SELECT Codigo FROM Contratos WHERE Nombre=?", nombre)
        If t.Rows.Count = 0 Then Return ""
        Return t.Rows(0).Item("Codigo")
    End Function

    ''' <summary>
    ''' La reserva que ocupa la habitación la noche de esa fecha; si hay más de una, la de número
    ''' más alto, la que pinta el planning. 0 si no hay ninguna.
    ''' </summary>
    Public Function buscarReserva(ByVal fecha As Date, ByVal habitacion As String) As Long
        Dim t As DataTable = leeTabla("SELECT NumReserva FROM DiasReservados WHERE Habitacion=? AND DiaReservado=? ORDER BY NumReserva DESC", habitacion, fecha.Date)
        If t.Rows.Count = 0 Then Return 0
        Return t.Rows(0).Item("NumReserva")
    End Function

    ''' <summary>
    ''' Si existe la habitación.
    ''' </summary>
    Public Function compruebaHab(ByVal habitacion As String) As Boolean
        Return leeTabla("SELECT Numero FROM Habitacion WHERE Numero=?", habitacion).Rows.Count > 0
    End Function

    ''' <summary>
    ''' Las habitaciones, menos la dada, libres todas las noches desde hasta el día antes de
    ''' hasta (ninguna noche ocupada ni bloqueada): Tables(0) con el número y el tipo.
    ''' </summary>
    Public Function buscaHabDisponibles(ByVal desde As Date, ByVal hasta As Date, ByVal habitacion As String) As DataSet
        Dim ds As DataSet = leeDatos(ruta, "SELECT Numero, TipoHab FROM Habitacion WHERE Numero<>? AND Numero NOT IN " & _
            "(SELECT Habitacion FROM DiasReservados WHERE DiaReservado>=? AND DiaReservado<? AND Estado<>0) ORDER BY Numero", _
            New Object() {habitacion, desde.Date, hasta.Date})
        ds.Tables(0).Columns.Add("Tipo")
        For Each fila As DataRow In ds.Tables(0).Rows
            fila.Item("Tipo") = buscaTipoHab(fila.Item("TipoHab"))
        Next
        ds.Tables(0).Columns.Remove("TipoHab")
        Return ds
    End Function

    ''' <summary>
    ''' El siguiente número libre del campo numérico de la tabla (el mayor más uno; 1 si está
    ''' vacía).
    ''' </summary>
    Public Function buscaUltimo(ByVal tabla As String, ByVal campo As String) As Long
        Dim mayor As Object = leeTabla("SELECT MAX(" & campo & ") FROM " & tabla).Rows(0).Item(0)
        If IsDBNull(mayor) Then Return 1
        Return mayor + 1
    End Function

    ''' <summary>
    ''' El siguiente ID libre de Clientes.
    ''' </summary>
    Public Function BuscaUltimoCliente() As Long
        Return buscaUltimo("Clientes", "ID")
    End Function

    '--- Datos del INE ------------------------------------------------------------------------------

    ''' <summary>
    ''' Carga los países (ID_PAIS, Nom_PAIS) y las provincias e islas (ID_PROVINCIA_ISLA,
    ''' NOM_PROVINCIA_ISLA, comunidad) con los códigos del INE; las filas quedan en Tables(1).
    ''' </summary>
    Public Sub cargaDatosINE()
        dsINEPais = New DataSet
        dsINEPais.ReadXml(Application.StartupPath & ficheroINEPais)
        dsINEProv = New DataSet
        dsINEProv.ReadXml(Application.StartupPath & ficheroINEProv)
    End Sub

End Module
