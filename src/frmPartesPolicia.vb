' Lists the guest records not yet flagged as sent and, on request, writes them to a pipe-separated
' text file, then flags them as sent. Loading clears the form, sets the caption from the language
' table and fills the grid. The send button reads CFG and CFGPolicia, checks every pending row
' against field rules, writes one header line plus one line per guest, stores the advanced
' register counter and the send date, and marks the rows. Every query goes through actualiza and
' is then read back from dbDataSet.Tables(0), so the order of queries decides which table each
' step is reading.
Imports System.IO
Partial Public Class frmPartesPolicia

    Public Sub New()
        MyBase.New()

        'El Diseñador de Windows Forms requiere esta llamada.
        InitializeComponent()

        'Agregar cualquier inicialización después de la llamada a InitializeComponent()

    End Sub

    ''' <summary>
    ''' Handles cmdCancel, not Button2, despite its name; hides the form and then closes it.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Me.Hide()
        Me.Close()
    End Sub

    ''' <summary>
    ''' The form is passed to borraFicha before the caption and the grid are filled, so the data
    ''' arrives after whatever it resets.
    ''' </summary>
    Private Sub frmPartesPolicia_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        borraFicha(Me)
        rellenaIdioma()
        cargaDatos()
    End Sub

    Sub rellenaIdioma()

        ' The caption is row 243 of the language table, read from the column chosen by idioma.
        Me.Text = lanDs.Tables(0).Rows(243).Item(idioma)
    End Sub

    ''' <summary>
    ''' Puts the count of pending guests into txtNumReg, which the send handler later uses both to
    ''' decide whether to send and as the header count. The grid is bound only when at least one row
    ''' exists; with none, the grid keeps whatever source it already had.
    ''' </summary>
    Sub cargaDatos()
        criterio = "SELECT * FROM PartesViajeros WHERE Enviado=false"
        actualiza(criterio)
        txtNumReg.Text = dbDataSet.Tables(0).Rows.Count
        If dbDataSet.Tables(0).Rows.Count > 0 Then
            If configurada = False Then
                ' cargaDatos runs again on every send, so without the configurada flag the same
                ' table style would be added to the grid once more on each call.
                cfgLista(dbDataSet.Tables(0).ToString)
            End If
            dgPartes.DataSource = dbDataSet.Tables(0)
            dgPartes.ReadOnly = True
        End If
    End Sub
    ''' <summary>
    ''' Set once cfgLista has run, and never reset for the life of the form.
    ''' </summary>
    Dim configurada As Boolean = False
    ''' <summary>
    ''' Builds a grid style whose MappingName is the table's ToString text, so it only applies to a
    ''' table reported under that name. Only the seven columns added below appear in the grid; the
    ''' HeaderText values are set even though column headers are hidden.
    ''' </summary>
    Sub cfgLista(ByVal tabla As String)
        Dim dbGridStyle As New DataGridTableStyle
        Dim dbGridColumnStyle As DataGridTextBoxColumn
        dbGridStyle.MappingName = tabla
        'esto pa q no salga la columna a la izquierda del DataGrid
        dbGridStyle.RowHeadersVisible = False
        'esto pa q no salgan los nombres de columna
        dbGridStyle.ColumnHeadersVisible = False

        dbGridColumnStyle = New DataGridTextBoxColumn()
        dbGridColumnStyle.MappingName = "Reserva"
        dbGridColumnStyle.HeaderText = lanDs.Tables(0).Rows(9).Item(idioma) 'reserva"
        dbGridColumnStyle.Width = 60
        dbGridStyle.GridColumnStyles.Add(dbGridColumnStyle)
        dbGridColumnStyle = New DataGridTextBoxColumn()
        dbGridColumnStyle.MappingName = "FechaIn"
        dbGridColumnStyle.HeaderText = lanDs.Tables(0).Rows(59).Item(idioma) 'fecha entrada"
        dbGridColumnStyle.Width = 80
        dbGridStyle.GridColumnStyles.Add(dbGridColumnStyle)
        dbGridColumnStyle = New DataGridTextBoxColumn()
        dbGridColumnStyle.MappingName = "TipoDoc"
        dbGridColumnStyle.HeaderText = lanDs.Tables(0).Rows(177).Item(idioma) 'Tipo Documento"
        dbGridColumnStyle.Width = 80
        dbGridStyle.GridColumnStyles.Add(dbGridColumnStyle)
        dbGridColumnStyle = New DataGridTextBoxColumn()
        dbGridColumnStyle.MappingName = "NumDocEsp"
        dbGridColumnStyle.HeaderText = lanDs.Tables(0).Rows(62).Item(idioma) 'numdoc"
        dbGridColumnStyle.Width = 70
        dbGridStyle.GridColumnStyles.Add(dbGridColumnStyle)
        dbGridColumnStyle = New DataGridTextBoxColumn()
        dbGridColumnStyle.MappingName = "NumDocExt"
        ' The foreign document column takes the same language row as the Spanish one.
        dbGridColumnStyle.HeaderText = lanDs.Tables(0).Rows(62).Item(idioma) 'numdoc"
        dbGridColumnStyle.Width = 70
        dbGridStyle.GridColumnStyles.Add(dbGridColumnStyle)
        dbGridColumnStyle = New DataGridTextBoxColumn()
        dbGridColumnStyle.MappingName = "Nombre"
        dbGridColumnStyle.HeaderText = lanDs.Tables(0).Rows(20).Item(idioma) 'nombre"
        dbGridColumnStyle.Width = 100
        dbGridStyle.GridColumnStyles.Add(dbGridColumnStyle)
        dbGridColumnStyle = New DataGridTextBoxColumn()
        dbGridColumnStyle.MappingName = "PrimerApellido"
        dbGridColumnStyle.HeaderText = lanDs.Tables(0).Rows(63).Item(idioma) 'Apellido"
        dbGridColumnStyle.Width = 100
        dbGridStyle.GridColumnStyles.Add(dbGridColumnStyle)

        configurada = True
        dgPartes.TableStyles.Add(dbGridStyle)
    End Sub


    ''' <summary>
    ''' Opens the configuration dialog modally; the send handler rereads CFGPolicia on each click,
    ''' so any changes saved there apply to the next send.
    ''' </summary>
    Private Sub Button2_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim frm As New frmCfgPartes
        frm.ShowDialog()
    End Sub


    ''' <summary>
    ''' Checks the pending rows, writes them to a file named after the user and the next register
    ''' number, then saves the counter and flags the rows as sent; any failed check exits before the
    ''' file is written.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' In demo mode only a message is shown and nothing is read or written.
        If demo = 1 Then
            MessageBox.Show("Demo Soft")
        Else
            Dim rutaOrigen, BDDESTINO, BDARCHIVO, NomUsuario As String
            Dim passarch, Servidor As String
            Dim enviar As Boolean = False

            criterio = "SELECT * FROM CFG"
            actualiza(criterio)

            ' Values come from the first CFG row, so CFG needs at least one row; they are read
            ' before cargaDatos runs another query over the same table slot.
            Dim ficheroExtObsEnvio As String = dbDataSet.Tables(0).Rows(0).Item("codigo")
            Dim nombreEstablecimiento As String = dbDataSet.Tables(0).Rows(0).Item("Nombre")
            cargaDatos()
            ' txtNumReg holds the number of unsent guests, counted again just above; with none
            ' there is nothing to send.
            If Val(txtNumReg.Text) = 0 Then
                MessageBox.Show(lanDs.Tables(0).Rows(247).Item(idioma), lanDs.Tables(0).Rows(98).Item(idioma), MessageBoxButtons.OK)
                Exit Sub
            Else
                criterio = "SELECT * FROM CFGPolicia"
                actualiza(criterio)
                ' A null address and one rejected by validar_Mail lead to the same message and the
                ' same exit.
                If Not IsDBNull(dbDataSet.Tables(0).Rows(0).Item("emailenvio")) Then
                    If validar_Mail(dbDataSet.Tables(0).Rows(0).Item("emailenvio")) = False Then
                        MessageBox.Show(lanDs.Tables(0).Rows(248).Item(idioma), lanDs.Tables(0).Rows(98).Item(idioma), MessageBoxButtons.OK)
                        Exit Sub
                    End If
                Else
                    MessageBox.Show(lanDs.Tables(0).Rows(248).Item(idioma), lanDs.Tables(0).Rows(98).Item(idioma), MessageBoxButtons.OK)
                    Exit Sub
                End If
                Dim emailEnvio As String = dbDataSet.Tables(0).Rows(0).Item("emailenvio")
                ' The counter is the stored last register plus one, with 1000 wrapping to 0: 41
                ' gives 42, and 999 gives 1000, which becomes 0, so file numbers cycle through 0
                ' to 999.
                Dim SiguienteReg As String = dbDataSet.Tables(0).Rows(0).Item("Ultimoregistro") + 1
                NomUsuario = dbDataSet.Tables(0).Rows(0).Item("usuario")
                passarch = dbDataSet.Tables(0).Rows(0).Item("password")
                Servidor = dbDataSet.Tables(0).Rows(0).Item("ftp")
                enviar = dbDataSet.Tables(0).Rows(0).Item("envio")
                If SiguienteReg = 1000 Then
                    SiguienteReg = 0
                End If


                ' Only the first 40 characters are kept: a 45-character name loses its last 5.
                If Len(nombreEstablecimiento) > 40 Then
                    nombreEstablecimiento = Mid(nombreEstablecimiento, 1, 40)
                End If


                ' With no folder set, files go to the program's startup folder; a folder that is
                ' set but does not exist shows message 249 and stops the send. A backslash is
                ' appended in both cases.
                If IsDBNull(dbDataSet.Tables(0).Rows(0).Item("rutaficheros")) Then
                    rutaOrigen = Application.StartupPath + "\"
                Else
                    If Directory.Exists(dbDataSet.Tables(0).Rows(0).Item("rutaficheros")) Then
                        rutaOrigen = dbDataSet.Tables(0).Rows(0).Item("rutaficheros") & "\"
                    Else
                        MessageBox.Show(lanDs.Tables(0).Rows(249).Item(idioma), lanDs.Tables(0).Rows(98).Item(idioma), MessageBoxButtons.OK)
                        Exit Sub
                    End If
                End If

                ' The pending rows must be queried again here, because Tables(0) now holds
                ' CFGPolicia.
                criterio = "SELECT * FROM PartesViajeros WHERE Enviado=false"
                actualiza(criterio)
                BDDESTINO = devuelveTres(SiguienteReg)
                ' The file name is the configured user name, a dot and devuelveTres of the
                ' counter, placed in the chosen folder.
                BDARCHIVO = NomUsuario + "." + BDDESTINO
                BDDESTINO = rutaOrigen + BDARCHIVO

                ' precrear el fichero de texto con todos los registros en bd.
                Dim man_Archivo As System.IO.StreamWriter
                ' Starts True and is only ever set to False, so a single bad field in any row
                ' blocks the whole file, and the message does not say which row failed.
                Dim novacio As Boolean = True
                Dim iii As Integer
                Dim separador As Char = "|"
                'movernos por los registros
                For iii = 0 To (dbDataSet.Tables(0).Rows.Count - 1)
                    'comprobamos que los campos obligatorios no esten vacios

                    If UCase(dbDataSet.Tables(0).Rows(iii).Item("pais") & "") = "ESPAÑA" Then
                        ' Rows whose upper-cased pais is ESPAÑA need a NumDocEsp of 7 to 11
                        ' characters. Every other row needs a NumDocExt of 7 to 14 characters,
                        ' including one with a null pais, which the & "" turns into empty text.
                        If IsDBNull(dbDataSet.Tables(0).Rows(iii).Item("NumDocEsp")) Then
                            novacio = False
                        Else
                            If (Len(dbDataSet.Tables(0).Rows(iii).Item("NumDocEsp")) > 11 Or Len(dbDataSet.Tables(0).Rows(iii).Item("NumDocEsp")) < 7) Then
                                novacio = False
                            End If
                        End If
                    Else
                        If IsDBNull(dbDataSet.Tables(0).Rows(iii).Item("NumDocExt")) Then
                            novacio = False
                        Else
                            If (Len(dbDataSet.Tables(0).Rows(iii).Item("NumDocExt")) > 14 Or Len(dbDataSet.Tables(0).Rows(iii).Item("NumDocExt")) < 7) Then
                                novacio = False
                            End If
                        End If
                    End If

                    ' Surname and given name must be 2 to 30 characters. The second surname must
                    ' be non-null but may be empty, up to 30 characters. Country must be 2 to 21
                    ' characters, so a null pais fails here even after passing the document check.
                    If IsDBNull(dbDataSet.Tables(0).Rows(iii).Item("PrimerApellido")) Then
                        novacio = False
                    Else
                        If (Len(dbDataSet.Tables(0).Rows(iii).Item("PrimerApellido")) > 30 Or Len(dbDataSet.Tables(0).Rows(iii).Item("PrimerApellido")) < 2) Then
                            novacio = False
                        End If
                    End If

                    If IsDBNull(dbDataSet.Tables(0).Rows(iii).Item("SegundoApellido")) Then
                        novacio = False
                    Else
                        If (Len(dbDataSet.Tables(0).Rows(iii).Item("SegundoApellido")) > 30) Then 'no es obligtorio
                            novacio = False
                        End If
                    End If

                    If IsDBNull(dbDataSet.Tables(0).Rows(iii).Item("Nombre")) Then
                        novacio = False
                    Else
                        If (Len(dbDataSet.Tables(0).Rows(iii).Item("Nombre")) > 30 Or Len(dbDataSet.Tables(0).Rows(iii).Item("Nombre")) < 2) Then
                            novacio = False
                        End If
                    End If

                    If IsDBNull(dbDataSet.Tables(0).Rows(iii).Item("Pais")) Then
                        novacio = False
                    Else
                        If (Len(dbDataSet.Tables(0).Rows(iii).Item("Pais")) > 21 Or Len(dbDataSet.Tables(0).Rows(iii).Item("Pais")) < 2) Then
                            novacio = False
                        End If
                    End If

                Next
                'necesitamos generar el fichero para evitar errores en la exportaciuon directa a bd con Cr
                If novacio = False Then
                    MessageBox.Show("Errores en el fichero")
                    Exit Sub
                Else

                    ' A StreamWriter built from a path creates the file or overwrites an existing
                    ' one, so a file number reused after the counter wraps replaces the older
                    ' file.
                    man_Archivo = New StreamWriter(BDDESTINO)
                    Try
                        ' The header is record type 1 and ends with the count held in txtNumReg; each
                        ' guest below is a type 2 record.
                        Dim sal As String = "1|" & NomUsuario & separador & nombreEstablecimiento & separador & ConvierteFecha(Today) & separador & ConvierteHora(Now) & separador & txtNumReg.Text
                        man_Archivo.WriteLine(sal)

                        For iii = 0 To (dbDataSet.Tables(0).Rows.Count - 1)

                            sal = "2|"

                            ' The Spanish number goes in the first slot and the foreign one in the
                            ' second, with the other slot left empty: a foreign number X1234567
                            ' starts the line as 2||X1234567|.
                            If UCase(dbDataSet.Tables(0).Rows(iii).Item("pais")) = "ESPAÑA" Then
                                sal &= dbDataSet.Tables(0).Rows(iii).Item("NumDocEsp") & separador & separador
                            Else
                                sal &= separador & dbDataSet.Tables(0).Rows(iii).Item("NumDocExt") & separador
                            End If

                            ' Each known document type becomes a one-letter code. A value not in
                            ' this list adds neither a code nor a separator, so the fields after
                            ' it move one slot to the left.
                            Select Case UCase(dbDataSet.Tables(0).Rows(iii).Item("tipodoc"))
                                Case "DNI"
                                    sal &= "D" & separador
                                Case "PASAPORTE"
                                    sal &= "P" & separador
                                Case "DOC.IDENTIDAD"
                                    sal &= "I" & separador
                                Case "P.CONDUCIR"
                                    sal &= "C" & separador
                                Case "P.RESIDENCIA ESP"
                                    sal &= "N" & separador
                                Case "P.RESIDENCIA UE"
                                    sal &= "X" & separador
                            End Select

                            ' Dates are written in the default text form of the stored value.
                            sal &= dbDataSet.Tables(0).Rows(iii).Item("FechaExp") & separador

                            sal &= UCase(dbDataSet.Tables(0).Rows(iii).Item("PrimerApellido")) & separador 'En el apellido 1 acepta 30 letras+1 de separador
                            ' A second surname is written only when it is longer than one
                            ' character; otherwise its slot stays empty.
                            If Len(dbDataSet.Tables(0).Rows(iii).Item("segundoApellido")) > 1 Then
                                sal &= UCase(dbDataSet.Tables(0).Rows(iii).Item("segundoApellido")) & separador
                            Else
                                sal &= separador
                            End If
                            sal &= UCase(dbDataSet.Tables(0).Rows(iii).Item("Nombre")) & separador

                            sal &= UCase(dbDataSet.Tables(0).Rows(iii).Item("sexo")) & separador

                            sal &= dbDataSet.Tables(0).Rows(iii).Item("fechaNac") & separador

                            sal &= UCase(dbDataSet.Tables(0).Rows(iii).Item("pais")) & separador

                            sal &= dbDataSet.Tables(0).Rows(iii).Item("FechaIn")

                            ' The whole line is stripped of accents, so the country ESPAÑA is
                            ' written as ESPANA.
                            sal = QuitaAcentos(sal)
                            man_Archivo.WriteLine(sal)

                        Next
                        ' Close runs in Finally, so the file is closed even when a row throws. The
                        ' exception still propagates, though, which skips the counter update and
                        ' the sent flags below.
                        man_Archivo.Flush()
                    Finally
                        man_Archivo.Close()
                    End Try


                    ' The counter and date are stored only after the file has been written, so a
                    ' send that stops earlier leaves the next number unchanged.
                    criterio = "SELECT * FROM CFGPolicia"
                    actualiza(criterio)
                    Dim dbRow As DataRow
                    dbRow = dbDataSet.Tables(0).Rows(0)
                    dbRow.Item("Ultimoregistro") = SiguienteReg
                    dbRow("Ultimoenvio") = Today.ToShortDateString
                    guardar_datos(dbRow, ruta, criterio, "MODIFICA")

                    ' Flags every row that is still unsent at the moment this statement runs.
                    criterio = "UPDATE PartesViajeros SET enviado=TRUE WHERE ENVIADO=FALSE"
                    Ejecomand(criterio)
                    MessageBox.Show(lanDs.Tables(0).Rows(201).Item(idioma), lanDs.Tables(0).Rows(98).Item(idioma), MessageBoxButtons.OK)
                    ' Opens the output folder in Explorer so the new file can be picked up.
                    Call Shell("explorer.exe " & rutaOrigen, AppWinStyle.NormalFocus)
                End If
            End If
        End If
    End Sub
    Private Function validar_Mail(ByVal sMail As String) As Boolean
        Return System.Text.RegularExpressions.Regex.IsMatch(sMail, _
           "^[\w-\.]+@([\w-]+\.)+[\w-]{2,4}$")
    End Function
    ''' <summary>
    ''' Looks each character up in a source string and takes the character at the same position in a
    ''' parallel replacement string. For example, Ñ sits at position 31 in the first string, and
    ''' position 31 in the second holds N.
    ''' </summary>
    Private Function QuitaAcentos(ByVal inicial As String) As String

        'Esta es la funcion q quita los acentos. 
        'Por cada "caracter" comprueba si es "acentuable" 
        'no lo es, lo deja como esta 
        'si lo es mira que "caracter" sin acento lo reemplaza. 
        'inicial indica la cadena q queremos modificar.* 
        'La cadena q la función devuelve tendrá los acentos reemplazados. * 
        Dim a As Char
        Dim posicion As Short

        Dim stb As New System.Text.StringBuilder(inicial.Length)


        ' The counter is a Short, so the input must stay within that type's range; Mid counts from
        ' 1, which is why the loop starts at 1.
        For i As Short = 1 To inicial.Length
            a = Mid(inicial, i, 1)
            'A la variable posicion se le asigna la posicion del caracter, 
            'si es que es reemplazable, en la cadena "áàäéèë..." 
            'Si es mayor a –1 es caracter reemplazable 
            posicion = "áàäéèëíìïóòöúùuñÁÀÄÉÈËÍÌÏÓÒÖÚÙÜÑçÇ".IndexOf(a)
            If (posicion > -1) Then
                'Si es caracter reemplazable se obtiene un caracter 
                'desde la cadena "aaaeeeiiiooouuunAAAEEEIIIOOOUUUNcC" 
                stb.Append("aaaeeeiiiooouuunAAAEEEIIIOOOUUUNcC".Substring(posicion, 1))
            Else
                'En caso de no ser reemplazable lo deja como está 
                stb.Append(a)
            End If
        Next
        'Devuelve la cadena convertida 
        Return stb.ToString()

    End Function

End Class
