' Stand-in for GestHotel's InterGH.clsPrincipal (the key-card encoder, an outside host), written
' from its callers: Form1, frmCards and frmReserva. The "card" is the last one encoded, kept in a
' file in the temp folder, since every caller makes a new clsPrincipal. Codes: 0 done, 3 failed.
Option Strict Off
Option Explicit On

Public Class clsPrincipal
    Private Shared ReadOnly archivo As String = IO.Path.Combine(IO.Path.GetTempPath(), "InterGH_tarjeta.txt")

    ' Dates come as yyyyMMdd and hours as HHmm; a card for room 0 or with dates that do not read
    ' is refused.
    Public Function InterGH_TarjetaUsuario(ByVal Habitacion As Short, ByVal szFechaIn As String, ByVal szHoraIn As String, _
            ByVal szFechaOut As String, ByVal szHoraOut As String, Optional ByVal Grupo As Short = 0, _
            Optional ByVal Regeneracion As Short = 0, Optional ByVal PuntoAcceso As String = "0", _
            Optional ByVal Puertas As String = "11111111", Optional ByVal NumTarjetas As Short = 1, _
            Optional ByVal Tipo As Short = 1, Optional ByVal NumSerie As String = Nothing, _
            Optional ByVal Version As String = Nothing, Optional ByVal FechaBateria As String = Nothing, _
            Optional ByVal Bateria As String = Nothing) As Short
        Dim dIn, dOut As Date
        If Habitacion < 1 OrElse Not LeeFecha(szFechaIn & szHoraIn, dIn) OrElse Not LeeFecha(szFechaOut & szHoraOut, dOut) Then Return 3
        IO.File.WriteAllLines(archivo, New String() {Habitacion, Tipo, szFechaIn & szHoraIn, szFechaOut & szHoraOut})
        Return 0
    End Function

    ' Gives back the last card encoded; Bateria "1" while now is within its stay. Numerador is the
    ' card's counter, 1: the stand-in keeps one card only.
    Public Function InterGH_LeeTarjeta(ByVal lector As Short, ByRef Tipo As Short, ByRef Regeneracion As Short, _
            ByRef Numerador As Short, ByRef Serie As String, ByRef Habitacion As Short, ByRef c15 As String, _
            ByRef Usuario As String, ByRef FechaBateria As String, ByRef FechaBateria2 As String, _
            ByRef Bateria As String) As Short
        If Not IO.File.Exists(archivo) Then Return 3
        Dim t() As String = IO.File.ReadAllLines(archivo)
        Dim dIn, dOut As Date
        LeeFecha(t(2), dIn) : LeeFecha(t(3), dOut)
        Habitacion = t(0) : Numerador = 1 : Tipo = t(1)
        Bateria = IIf(dIn <= Now AndAlso Now <= dOut, "1", "0")
        Return 0
    End Function

    Private Shared Function LeeFecha(ByVal s As String, ByRef d As Date) As Boolean
        Return Date.TryParseExact(s, "yyyyMMddHHmm", Globalization.CultureInfo.InvariantCulture, Globalization.DateTimeStyles.None, d)
    End Function
End Class
