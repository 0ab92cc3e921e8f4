Option Strict Off
Option Explicit On

''' <summary>
''' Licencia y usuarios: el disco de la instalación, el número de registro, la activación y los
''' permisos del usuario que entra.
''' </summary>
Partial Module General
    ' 0 el programa completo; 1 la versión de demostración.
    Public demo As Short = 0
    Public limiteDemo As Short
    Public versionText As String = "1.0"

    ''' <summary>
    ''' El identificador del disco desde el que corre el programa, leído del sistema.
    ''' </summary>
    Public Function lee_HD() As String
        Dim st As Mono.Unix.Native.Stat
        Mono.Unix.Native.Syscall.stat(Application.StartupPath, st)
        Return Hex(st.st_dev)
    End Function

    ''' <summary>
    ''' True si el disco guardado en Seg es el de ahora.
    ''' </summary>
    Public Function comprobando_hd() As Boolean
        actualizaTmp("SELECT discoDuro FROM Seg WHERE id=1")
        Return dsTmp.Tables(0).Rows(0)("discoDuro") = lee_HD()
    End Function

    ''' <summary>
    ''' Un número de registro nuevo para esta instalación.
    ''' </summary>
    Public Function genera_numero() As String
        Return Format(New Random().Next(100000000, 1000000000), "000000000")
    End Function

    ''' <summary>
    ''' La comprobación del código de activación. La clave es del fabricante y no está en el
    ''' proyecto, así que no acepta ningún código.
    ''' </summary>
    Public Function Compara_codigo(ByVal numRegistro As String, ByVal codigo As String) As Boolean
        Return False
    End Function

End Module
