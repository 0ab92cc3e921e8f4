Option Strict Off
Option Explicit On

''' <summary>
''' Las tarjetas de las habitaciones: se graban desde la casilla de tarjetas (frmCards) o desde la
''' reserva (frmReserva) y se leen en la casilla.
''' </summary>
Public Class TarjetasTests

    ''' <summary>
    ''' Una instalación nueva con GestHotel marcado en los datos del hotel y las habitaciones 101 y
    ''' 102 ocupadas desde ayer; el grabador de tarjetas guarda la última en la carpeta temporal:
    ''' uno nuevo no tiene ninguna.
    ''' </summary>
    Private Shared Function Prepara() As Form1
        IO.File.Delete(IO.Path.Combine(IO.Path.GetTempPath(), "InterGH_tarjeta.txt"))
        Arranca().Close()
        Ejecomand("UPDATE CFG SET Gesthotel=1")
        Ejecomand("INSERT INTO Habitacion (Numero, TipoHab) VALUES (101, 1), (102, 1)")
        Ejecomand("INSERT INTO Reservas (ID, NumHab, FechaReserva, FechaIn, FechaOut, IDCliente, Factura, Contrato, Regimen) VALUES (5, 101, ?, ?, ?, 'A', '-', 'Directo', 'AD'), (6, 102, ?, ?, ?, 'B', '-', 'Directo', 'AD')", _
                  Today, Today.AddDays(-1), Today.AddDays(2), Today, Today.AddDays(-1), Today.AddDays(1))
        Prepara = Rearranca()
        Prepara.btnGestion.PerformClick()
    End Function

    ''' <summary>Abre la casilla de tarjetas, pulsa Leer y da la habitación, el tipo y la validez leídos.</summary>
    Private Shared Function Lee(ByVal principal As Form1, Optional ByVal graba As String = Nothing) As String
        Dim leido As String = ""
        AlAbrir(Sub(f)
                    Dim c As frmCards = DirectCast(f, frmCards)
                    If graba IsNot Nothing Then
                        c.cbHab.Text = graba
                        c.BtnDuplicado.PerformClick()
                    End If
                    c.Button1.PerformClick()
                    leido = c.txtNumHab.Text & " " & c.txtTipo.Text & " " & c.txtValida.Text
                    c.Close()
                End Sub)
        principal.btnCards.PerformClick()
        Return leido
    End Function

    <Fact>
    Public Sub SinTarjetaNoSeLeeYLaGrabadaEnLaCasillaDaSuHabitacion()
        Dim principal As Form1 = Prepara()
        Assert.Equal("  ", Lee(principal))
        Assert.Equal("102 " & Texto(253) & " " & Texto(254), Lee(principal, "102"))
        Assert.Equal(New String() {Texto(252), Texto(251)}, Mensajes.ToArray())
    End Sub

    <Fact>
    Public Sub LaTarjetaGrabadaDesdeLaReservaDaSuHabitacion()
        Dim principal As Form1 = Prepara()
        ' Como la abre el planning en un día ocupado.
        NuevaReserva = False
        HabitacionSelec = "101"
        Dim r As New frmReserva
        r.ReservaHeredada = 5
        Abre(r, Sub(f)
                    r.btnCard.PerformClick()
                    f.Close()
                End Sub)
        Assert.Equal("101 " & Texto(253) & " " & Texto(254), Lee(principal))
        Assert.Equal(New String() {Texto(251)}, Mensajes.ToArray())
    End Sub

    <Fact>
    Public Sub SinGestHotelLaCasillaNoSeAbre()
        Dim principal As Form1 = Arranca()
        principal.btnGestion.PerformClick()
        principal.btnCards.PerformClick()
        Assert.Equal(New String() {Texto(250)}, Mensajes.ToArray())
    End Sub
End Class
