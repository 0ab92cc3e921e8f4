Option Strict Off
Option Explicit On

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Starts the program as its start command does, on a new installation beside the tests, and
''' answers the modal boxes and dialogs that it opens while a test runs.
''' </summary>
Public Module Programa
    ''' <summary>Texts of the message boxes shown, in order.</summary>
    Public Mensajes As New List(Of String)
    ''' <summary>Answers for the next question boxes; with none left a box gets its first button.</summary>
    Public Respuestas As New Queue(Of DialogResult)
    Private dialogos As New Queue(Of Action(Of Form))
    Private vistos As New List(Of Form)
    Private conocidos As New List(Of Form)
    Private fallo As Exception
    Private WithEvents reloj As Timer

    ''' <summary>
    ''' A new installation: no database and no settings file; then Form1 as the program opens it.
    ''' </summary>
    Public Function Arranca() As Form1
        ' What earlier tests left is finalized now, while this thread waits: libgdiplus does not
        ' bear the finalizer freeing its objects while this thread draws.
        GC.Collect()
        GC.WaitForPendingFinalizers()
        Borra("\elriRo.mdb")
        Borra(cfgFile)
        Mensajes.Clear() : Respuestas.Clear() : dialogos.Clear() : vistos.Clear()
        fallo = Nothing
        Return Rearranca()
    End Function

    ''' <summary>
    ''' The program started again on the installation as it stands; dialogs and answers queued
    ''' before the call serve the start.
    ''' </summary>
    Public Function Rearranca() As Form1
        lanDs = New DataSet
        idioma = "ES"
        If reloj Is Nothing Then reloj = New Timer With {.Interval = 50}
        reloj.Start()
        Dim frm As New Form1
        frm.Show()
        Application.DoEvents()
        Return frm
    End Function

    Private aparte As Boolean

    ''' <summary>
    ''' Entry point of the tests' executable: the program started on the installation beside the
    ''' tests in a process of its own, for the starts that end it. Every box is answered and its
    ''' text written out, every dialog closed; exit code 0 when the program ended itself.
    ''' </summary>
    Public Sub Main()
        aparte = True
        Rearranca()
        Environment.Exit(2)
    End Sub

    ''' <summary>Runs Main in a new process; gives its exit code and what it wrote.</summary>
    Public Function ArrancaAparte() As String
        Dim p As New Process
        p.StartInfo = New ProcessStartInfo("mono", """" & Reflection.Assembly.GetExecutingAssembly().Location & """")
        p.StartInfo.UseShellExecute = False
        p.StartInfo.RedirectStandardOutput = True
        p.Start()
        Dim salida As String = p.StandardOutput.ReadToEnd()
        p.WaitForExit()
        Return p.ExitCode & ":" & salida
    End Function

    ''' <summary>Clicks the button; accion works the screen it opens, which is closed afterwards.</summary>
    Public Sub Pulsa(ByVal boton As Button, ByVal accion As Action(Of Form))
        AlAbrir(Sub(f)
                    accion(f)
                    f.Close()
                End Sub)
        boton.PerformClick()
        lanzaFallo()
    End Sub

    ''' <summary>What the user does on a control: "OnClick", "OnValidated", "OnLostFocus"...</summary>
    Public Sub Dispara(ByVal c As Control, ByVal evento As String)
        GetType(Control).GetMethod(evento, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(c, New Object() {EventArgs.Empty})
    End Sub

    ''' <summary>The first value the query gives.</summary>
    Public Function Valor(ByVal sql As String, ByVal ParamArray valores() As Object) As Object
        actualiza(sql, valores)
        Return dbDataSet.Tables(0).Rows(0).Item(0)
    End Function

    ''' <summary>The text of that row of the language table.</summary>
    Public Function Texto(ByVal fila As Integer) As String
        Return lanDs.Tables(0).Rows(fila).Item(idioma)
    End Function

    Public Sub Borra(ByVal fichero As String)
        IO.File.Delete((Application.StartupPath & fichero).Replace("\", IO.Path.DirectorySeparatorChar))
    End Sub

    ''' <summary>
    ''' The next dialog (a modal form that is not a message box) is handed to accion once it
    ''' is open; accion works it as a user would and closes it.
    ''' </summary>
    Public Sub AlAbrir(ByVal accion As Action(Of Form))
        dialogos.Enqueue(accion)
    End Sub

    ''' <summary>Opens a form modally as its callers do, working it with accion.</summary>
    Public Sub Abre(ByVal frm As Form, ByVal accion As Action(Of Form))
        AlAbrir(accion)
        frm.ShowDialog()
        lanzaFallo()
    End Sub

    ''' <summary>A failure while a dialog was worked fails the test.</summary>
    Private Sub lanzaFallo()
        If fallo IsNot Nothing Then
            Dim ex As Exception = fallo
            fallo = Nothing
            Throw New Exception(ex.Message, ex)
        End If
    End Sub

    ''' <summary>
    ''' Lo que hace accion, en un sistema con esa cultura: de-DE separa las fechas con puntos,
    ''' en-US pone el mes delante.
    ''' </summary>
    Public Sub EnCultura(ByVal nombre As String, ByVal accion As Action)
        Dim cultura As Globalization.CultureInfo = Threading.Thread.CurrentThread.CurrentCulture
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo(nombre)
        Try
            accion()
        Finally
            Threading.Thread.CurrentThread.CurrentCulture = cultura
        End Try
    End Sub

    Private Sub reloj_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles reloj.Tick
        Dim abiertos As New List(Of Form)
        For Each f As Form In Application.OpenForms
            abiertos.Add(f)
        Next
        ' A dialog is disposed once it has closed: the tests close it before the program's idle
        ' handler sees it, and their one process would finalize all of them.
        For Each f As Form In conocidos.ToArray()
            If Not abiertos.Contains(f) Then conocidos.Remove(f) : f.Dispose()
        Next
        For Each f As Form In abiertos
            If f.Modal AndAlso Not conocidos.Contains(f) Then conocidos.Add(f)
            If Not f.Modal OrElse vistos.Contains(f) OrElse Not f.IsHandleCreated Then Continue For
            If f.GetType().Name = "MessageBoxForm" Then
                vistos.Add(f)
                Mensajes.Add(CStr(campo(f, "msgbox_text")))
                If aparte Then Console.WriteLine(Mensajes(Mensajes.Count - 1))
                If Respuestas.Count > 0 Then
                    f.DialogResult = Respuestas.Dequeue()
                Else
                    f.DialogResult = primerBoton(campo(f, "msgbox_buttons"))
                End If
            ElseIf dialogos.Count > 0 Then
                vistos.Add(f)
                Dim accion As Action(Of Form) = dialogos.Dequeue()
                ' Run from the dialog's own loop, so that boxes it opens are answered too.
                ' A failure closes the dialog, so that the test goes on to report it.
                f.BeginInvoke(New MethodInvoker(Sub()
                                                    Try
                                                        accion(f)
                                                    Catch ex As Exception
                                                        fallo = ex
                                                        f.Close()
                                                    End Try
                                                End Sub))
            ElseIf aparte Then
                vistos.Add(f)
                f.BeginInvoke(New MethodInvoker(AddressOf f.Close))
            End If
        Next
    End Sub

    Private Function campo(ByVal f As Form, ByVal nombre As String) As Object
        Return f.GetType().GetField(nombre, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(f)
    End Function

    Private Function primerBoton(ByVal botones As MessageBoxButtons) As DialogResult
        Select Case botones
            Case MessageBoxButtons.YesNo, MessageBoxButtons.YesNoCancel : Return DialogResult.Yes
            Case MessageBoxButtons.AbortRetryIgnore : Return DialogResult.Abort
            Case MessageBoxButtons.RetryCancel : Return DialogResult.Retry
        End Select
        Return DialogResult.OK
    End Function
End Module
