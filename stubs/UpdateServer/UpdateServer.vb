' Stand-in for the program's update and licence servers (UpdateFull.asp and the ECSistemas/ downloads that
' UpdateSV and UpdateNA call; the program reaches it through the settings "ServidorActualizaciones" and
' "ServidorLicencias"). It never grants or extends a licence: the update query answers "SI" listing no
' terminal (free licence) and a licence upgrade request is refused. Downloads are the files of the folder given.
' Usage: mono UpdateServer.exe <prefix, e.g. http://127.0.0.1:8089/> <folder with the files of ECSistemas>
Imports System.IO
Imports System.Net

Module UpdateServer
    Sub Main(ByVal Args() As String)
        Dim Oyente As New HttpListener
        Oyente.Prefixes.Add(Args(0))
        Oyente.Start()
        Do
            Dim Ctx As HttpListenerContext = Oyente.GetContext()
            Dim Ruta As String = Uri.UnescapeDataString(Ctx.Request.Url.AbsolutePath)
            Dim Datos As Byte() = Nothing
            If Ruta.EndsWith("/UpdateFull.asp", StringComparison.OrdinalIgnoreCase) Then
                Datos = Text.Encoding.ASCII.GetBytes(If(Ctx.Request.QueryString("Tipo") = "Upgrade", "NO", "SI"))
            ElseIf Ruta.StartsWith("/ECSistemas/") Then
                Dim Archivo As String = Path.Combine(Args(1), Ruta.Substring("/ECSistemas/".Length).Replace("/", Path.DirectorySeparatorChar))
                If File.Exists(Archivo) Then
                    Datos = File.ReadAllBytes(Archivo)
                    Ctx.Response.Headers.Add(HttpResponseHeader.LastModified, File.GetLastWriteTimeUtc(Archivo).ToString("R"))
                End If
            End If
            If Datos Is Nothing Then
                Ctx.Response.StatusCode = 404
            Else
                Ctx.Response.ContentLength64 = Datos.Length
                Ctx.Response.OutputStream.Write(Datos, 0, Datos.Length)
            End If
            Ctx.Response.Close()
        Loop
    End Sub
End Module
