Option Strict Off
Option Explicit On

''' <summary>
''' The start (Form1_Load): a new installation, its trial, the disk it is bound to, and the
''' log-in of users with a password.
''' </summary>
Public Class ArranqueTests

    Private Shared Function Seg() As DataRow
        actualiza("SELECT * FROM Seg WHERE id=1")
        Return dbDataSet.Tables(0).Rows(0)
    End Function

    <Fact>
    Public Sub UnaInstalacionNuevaArrancaEnSuPruebaYOtraVezEnElMismoDisco()
        Dim principal As Form1 = Arranca()
        ' The database is made on the first start, which binds it to this disk from today.
        Dim s As DataRow = Seg()
        Assert.True(s("configurado"))
        Assert.False(s("registrado"))
        Assert.Equal(lee_HD(), s("discoDuro"))
        Assert.Equal(Today, s("fechaInstalacion"))
        Assert.Equal(10, s("Limite"))
        Assert.Equal("Configuración", principal.btnCfg.Text)
        Assert.Equal("11111111", permisos)
        principal.Close()
        Rearranca().Close()
        Assert.Empty(Mensajes)
    End Sub

    <Fact>
    Public Sub OtroDiscoDetieneElArranque()
        Arranca().Close()
        Ejecomand("UPDATE Seg SET discoDuro='otro' WHERE id=1")
        Assert.Equal("0:" & Texto(138) & " - " & lee_HD(), ArrancaAparte().Trim())
    End Sub

    <Fact>
    Public Sub ALos45DiasAvisaYALos60TerminaLaPrueba()
        Arranca().Close()
        Ejecomand("UPDATE Seg SET fechaInstalacion=? WHERE id=1", Today.AddDays(-46))
        Rearranca().Close()
        Assert.Equal(New String() {Texto(143)}, Mensajes.ToArray())
        Ejecomand("UPDATE Seg SET fechaInstalacion=? WHERE id=1", Today.AddDays(-61))
        Assert.Equal("0:" & Texto(139), ArrancaAparte().Trim())
        ' Once notified, every later start ends too.
        Assert.True(Seg()("notificado"))
        Ejecomand("UPDATE Seg SET fechaInstalacion=? WHERE id=1", Today)
        Assert.Equal("0:" & Texto(139), ArrancaAparte().Trim())
    End Sub

    <Fact>
    Public Sub UnUsuarioConContrasenaEntraYSoloAbreLoQueSusPermisosDejan()
        Arranca().Close()
        Ejecomand("UPDATE Usuarios SET password='clave', permisos='00000100'")
        AlAbrir(Sub(f)
                    Dim a As frmAcceso = DirectCast(f, frmAcceso)
                    a.txtUsuario.Text = "admin"
                    a.txtPassword.Text = "mala"
                    a.cmdOk.PerformClick()
                    a.txtPassword.Text = "clave"
                    a.cmdOk.PerformClick()
                End Sub)
        Dim principal As Form1 = Rearranca()
        Assert.Equal(New String() {Texto(283)}, Mensajes.ToArray())
        Assert.Equal("00000100", permisos)
        ' Settings (flag 1) are refused; daily work (flag 6) opens.
        principal.btnCfg.PerformClick()
        principal.btnHotel.PerformClick()
        Assert.Equal(Texto(213) & vbLf & vbCr & Texto(214), Mensajes(1))
        Dim abierta As Boolean
        AlAbrir(Sub(f)
                    abierta = True
                    f.Close()
                End Sub)
        principal.btnAtras11.PerformClick()
        principal.btnGestion.PerformClick()
        principal.btnCardex.PerformClick()
        Assert.True(abierta)
        Assert.Equal(2, Mensajes.Count)
        principal.Close()
    End Sub
End Class
