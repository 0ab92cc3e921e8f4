Option Strict Off
Option Explicit On

Imports System.Data.SqlClient


Module envio
    Public respuesta As String
    Public Info As String
    Public Function DataSend(ByVal tipo As String) As Short
        Dim r As Integer


        r = RegisterApplication(tipo)
        respuesta = CStr(r)
        Select Case r
            Case 0
                Info = "Faltan datos en algún campo."
            Case 1
                Info = "Registro correcto."
            Case 2
                Info = "No se ha podido grabar el registro."
            Case Else
                Info = "Respuesta no contemplada."
        End Select

        DataSend = r
    End Function

    Public Function RegisterApplication(ByVal tipo As String) As Integer
        Dim request As System.Net.WebRequest
        Dim dataStream As System.IO.Stream

        Dim byteArray As Byte()
        Dim builder As System.Text.StringBuilder
        Dim result As Double
        Dim Answer As String
        Dim RegisterInt As Integer


        'Create a new WebRequest Object to the mentioned URL. 
        request = System.Net.WebRequest.Create("http://www.registro-hotel.example/servicios/cod_InstallSoft.php")

        'Create POST data and convert it to a byte array. 
        builder = New System.Text.StringBuilder
        '-----Cliente
        criterio = "SELECT * FROM cfg"
        actualizaTmp(criterio)
        builder.Append("InstallMode=0")
        builder.Append("&C01=ElriRo.Net")
        builder.Append("&C02=" & versionText)
        builder.Append("&C03=" & tipo)
        builder.Append("&C04=" + dsTmp.Tables(0).Rows(0).Item("nombre"))
        builder.Append("&C05=" + dsTmp.Tables(0).Rows(0).Item("email"))
        builder.Append("&C06=" + dsTmp.Tables(0).Rows(0).Item("Poblacion") & "-" & dsTmp.Tables(0).Rows(0).Item("Estado"))

        '------ Licencia
        criterio = "SELECT * FROM SEG"
        actualizaTmp(criterio)
        builder.Append("&C07=" + dsTmp.Tables(0).Rows(0).Item("discoDuro"))
        builder.Append("&C08=" + dsTmp.Tables(0).Rows(0).Item("FechaInstalacion"))
        builder.Append("&C09=" + dsTmp.Tables(0).Rows(0).Item("codRegistro"))

        'Habitaciones
        criterio = "SELECT * FROM Habitacion"
        actualizaTmp(criterio)
        builder.Append("&C10=" & dsTmp.Tables(0).Rows.Count.ToString)
        builder.Append(vbCrLf)

        byteArray = System.Text.Encoding.UTF8.GetBytes(builder.ToString())


        'Set the ContentType property of the WebRequest.  
        request.Method = "POST"
        request.ContentType = "application/x-www-form-urlencoded"
        'Set the ContentLength property of the WebRequest.  
        request.ContentLength = byteArray.Length
        'Get the request stream.  
        dataStream = request.GetRequestStream()
        'Write the data to the request stream.  
        dataStream.Write(byteArray, 0, byteArray.Length)
        'Close the Stream object.  
        dataStream.Close()
        'Get the response.  
        Dim Response As System.Net.WebResponse = request.GetResponse
        'Display the status.  
        Console.WriteLine(CType(Response, System.Net.HttpWebResponse).StatusDescription)
        'Get the stream containing content returned by the server.  
        dataStream = Response.GetResponseStream()
        'Open the stream using a StreamReader for easy access.  
        Dim reader As New System.IO.StreamReader(dataStream)
        'Read the content.  
        Dim responseFromServer As String = reader.ReadToEnd()
        'Clean up the streams.  
        reader.Close()
        dataStream.Close()
        Response.Close()

        Answer = responseFromServer.ToString
        result = Answer.IndexOf("<!-- ###160360")
        RegisterInt = 0
        If result > -1 Then
            RegisterInt = Val(Answer.Substring(result + 14, 1))
        End If

        Return RegisterInt

    End Function

End Module
