Option Strict Off
Option Explicit On

''' <summary>
''' Rules of the helpers of module General (Utilidades.vb): DNI letter, dates, numbers,
''' permissions, free rooms and next numbers. Their callers are not in the build yet, so the
''' helpers are called as the callers call them.
''' </summary>
Public Class UtilidadesTests

    ''' <summary>A new installation's database beside the program, as Form1_Load creates it.</summary>
    Private Sub BaseNueva()
        Programa.Borra("\elriRo.mdb")
        General.ruta = Application.StartupPath & "\elriRo.mdb"
        General.compruebaNuevasTablas()
    End Sub

    <Fact>
    Public Sub LetraDelDNI()
        Assert.Equal("12345678Z", General.NIF(12345678))
        ' frmParte and frmReserva complete a number typed without its letter, to eight digits.
        Assert.Equal("01234567L", General.ConvierteNIF("1234567"))
        ' Any other document stays as typed.
        Assert.Equal("X1234567L", General.ConvierteNIF("X1234567L"))
        Assert.Equal("B12345678", General.ConvierteNIF("B12345678"))
        ' frmParte's check: the typed DNI must equal NIF of its numeric part.
        Assert.Equal("12345678Z", General.NIF(CLng(General.RecortaDNI("12345678Z"))))
        Assert.NotEqual("12345678A", General.NIF(CLng(General.RecortaDNI("12345678A"))))
    End Sub

    <Fact>
    Public Sub FechasComoTexto()
        ' Clientes and PartesViajeros keep dates as yyyyMMdd (Form1 looks for '20000101').
        Assert.Equal("20000101", General.ConvierteFecha(New Date(2000, 1, 1)))
        Assert.Equal(New Date(2000, 1, 31), CDate(General.convierteTxtFecha("20000131")))
        Assert.Equal("", General.convierteTxtFecha(""))
        ' The police file: time as HHmm and the register number with three digits.
        Assert.Equal("0905", General.ConvierteHora(New Date(2010, 6, 16, 9, 5, 0)))
        Assert.Equal("007", General.devuelveTres("7"))
    End Sub

    <Fact>
    Public Sub NumerosConComaOPunto()
        Assert.Equal(12.5, General.StrToDouble("12,5"))
        Assert.Equal(12.5, General.StrToDouble("12.5"))
        Assert.Equal(0.0, General.StrToDouble(""))
    End Sub

    <Fact>
    Public Sub Permisos()
        General.permisos = "10111"
        Assert.True(General.compruebaPermisos(1))
        Assert.False(General.compruebaPermisos(2))
        Assert.True(General.compruebaPermisos(5))
        ' A flag past the end of the string is not granted.
        Assert.False(General.compruebaPermisos(6))
        General.permisos = "11111111"
    End Sub

    <Fact>
    Public Sub HabitacionesLibresYReservaDeUnaNoche()
        BaseNueva()
        Dim hoy As Date = Today
        General.Ejecomand("INSERT INTO Habitacion (Numero, TipoHab) VALUES (101, 1), (102, 1), (103, 1), (104, 1)")
        ' Booking 1: room 101, nights today .. today+2 (checkout today+3).
        For i As Short = 0 To 2
            General.Ejecomand("INSERT INTO DiasReservados (Habitacion, DiaReservado, NumReserva, Estado) VALUES (101, ?, 1, 1)", hoy.AddDays(i))
        Next
        ' 102 is taken one night inside the stay, 103 only on the checkout day, 104 was released.
        General.Ejecomand("INSERT INTO DiasReservados (Habitacion, DiaReservado, NumReserva, Estado) VALUES (102, ?, 2, 1)", hoy.AddDays(2))
        General.Ejecomand("INSERT INTO DiasReservados (Habitacion, DiaReservado, NumReserva, Estado) VALUES (103, ?, 3, 1)", hoy.AddDays(3))
        General.Ejecomand("INSERT INTO DiasReservados (Habitacion, DiaReservado, NumReserva, Estado) VALUES (104, ?, 4, 0)", hoy.AddDays(1))

        Dim libres As DataTable = General.buscaHabDisponibles(hoy, hoy.AddDays(3), "101").Tables(0)
        Dim numeros As New List(Of String)
        For Each fila As DataRow In libres.Rows
            numeros.Add(CStr(fila(0)))
        Next
        Assert.Equal(New String() {"103", "104"}, numeros.ToArray())

        Assert.Equal(1L, General.buscarReserva(hoy.AddDays(1), "101"))
        Assert.Equal(0L, General.buscarReserva(hoy.AddDays(3), "101"))
        Assert.True(General.compruebaHab("102"))
        Assert.False(General.compruebaHab("999"))
    End Sub

    <Fact>
    Public Sub SiguienteNumeroSinTocarLoQueLeeLaPantalla()
        BaseNueva()
        Assert.Equal(1L, General.BuscaUltimoCliente())
        General.Ejecomand("INSERT INTO Habitacion (Numero) VALUES (101), (115)")
        ' frmRoom reads HABITACION, asks for the next number and then builds its row from
        ' dbDataSet: the look-up must leave dbDataSet as it was.
        General.actualiza("SELECT * FROM HABITACION")
        Dim leida As DataTable = General.dbDataSet.Tables(0)
        Assert.Equal(116L, General.buscaUltimo("habitacion", "numero"))
        Assert.Same(leida, General.dbDataSet.Tables(0))
    End Sub
End Class
