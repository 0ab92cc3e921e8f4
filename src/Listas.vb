Option Strict Off
Option Explicit On

Partial Module General
    ''' <summary>
    ''' Añade al estilo de una lista una columna de solo lectura para el campo nombre, con la
    ''' cabecera de la fila fila del idioma; formato para fechas e importes ("d", "0.00").
    ''' </summary>
    Public Sub columnaLista(ByVal estilo As DataGridTableStyle, ByVal nombre As String, ByVal fila As Short, ByVal ancho As Short, Optional ByVal formato As String = "")
        Dim col As New DataGridTextBoxColumn
        col.MappingName = nombre
        col.HeaderText = lanDs.Tables(0).Rows(fila).Item(idioma)
        col.Width = ancho
        col.Format = formato
        col.NullText = ""
        col.ReadOnly = True
        estilo.GridColumnStyles.Add(col)
    End Sub

    ''' <summary>
    ''' Pone la tabla en la lista. Sin filas la lista queda desactivada: el DataGrid de solo
    ''' lectura de Mono falla al tomar o dejar el foco vacío; sin fila nueva no edita al recibir
    ''' el foco que ya iba hacia ella cuando se vació.
    ''' </summary>
    Public Sub enlazaLista(ByVal lista As DataGrid, ByVal tabla As DataTable)
        tabla.DefaultView.AllowNew = False
        lista.DataSource = tabla
        lista.Enabled = tabla.Rows.Count > 0
    End Sub

    ''' <summary>
    ''' El doble clic en una celda de la lista le llega a la caja de texto de su columna, no a la
    ''' lista: se lo pasa a manejador.
    ''' </summary>
    Public Sub dobleClicLista(ByVal estilo As DataGridTableStyle, ByVal manejador As EventHandler)
        For Each col As DataGridTextBoxColumn In estilo.GridColumnStyles
            AddHandler col.TextBox.DoubleClick, manejador
        Next
    End Sub
End Module
