Module GestHotel
    Public rutaBDGH As String
    Public cfgPuerto As Int16
    Public cfgLector As Int16

    Public Function ExisteGH() As Boolean
        Dim existe, hayGH As Boolean
        hayGH = False        'creo que hay 2 instalaciones
        Dim rutaProgramas As String = Environment.GetFolderPath(Environment.SpecialFolder.ProgramFiles)
        Dim rutaBtv As String = rutaProgramas & "\BTV\GESTHOTEL\"
        Dim rutaOmnitec As String = rutaProgramas & "\Omnitec\Gesthotel\"
        Dim rutaGH As String = Nothing
        ' The BTV folder is checked first, so it wins when both installs exist.
        If IO.Directory.Exists(rutaBtv) Then
            hayGH = True : rutaGH = rutaBtv
        ElseIf IO.Directory.Exists(rutaOmnitec) Then
            hayGH = True : rutaGH = rutaOmnitec
        End If
        If hayGH Then        'cojo ruta BD de GH
            Dim rcfg As String = rutaGH & "cfg.txt"
            If IO.File.Exists(rcfg) Then        'cojo ruta BD de GH
                FileOpen(1, rcfg, OpenMode.Input)
                ' cfg.txt must list path, port and reader in this order; values stay in the module
                ' fields. File 1 is closed also when a read fails.
                Try
                    Input(1, rutaBDGH) : Input(1, cfgPuerto) : Input(1, cfgLector) : existe = True
                Finally
                    FileClose(1)
                End Try
            End If
        Else        'carpeta no existe
            existe = False
        End If
        ' Also False when the folder exists but cfg.txt is missing.
        Return existe
    End Function

End Module
