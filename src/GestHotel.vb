Module GestHotel
    Public rutaBDGH As String
    Public cfgPuerto As Int16
    Public cfgLector As Int16

    Public Function ExisteGH() As Boolean
        Dim existe, hayBtv As Boolean
        hayBtv = False        'creo que hay 2 instalaciones
        Dim rd As String = Environment.GetFolderPath(Environment.SpecialFolder.ProgramFiles)
        Dim ra As String = rd & "\BTV\GESTHOTEL\"
        Dim rb As String = rd & "\Omnitec\Gesthotel\"
        Dim rf As String = Nothing
        ' The BTV folder is checked first, so it wins when both installs exist.
        If IO.Directory.Exists(ra) Then
            hayBtv = True : rf = ra
        ElseIf IO.Directory.Exists(rb) Then
            hayBtv = True : rf = rb
        End If
        If hayBtv Then        'cojo ruta BD de GH
            Dim rcfg As String = rf & "cfg.txt"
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
