' Stand-in for the mail server that "Reporte a e-mail (PDF)" sends through when the company mails by SMTP (the program's
' settings ServidorSMTP and PuertoSMTP): it takes every message, asks for no login, and keeps each one as a file
' (date-time.eml, the message as sent, attachments included) in the folder given.
' Usage: mono Smtp.exe <port, e.g. 8025> <folder>
Imports System.IO
Imports System.Net
Imports System.Net.Sockets

Module Smtp
    Sub Main(ByVal Args() As String)
        Directory.CreateDirectory(Args(1))
        Dim Oyente As New TcpListener(IPAddress.Loopback, CInt(Args(0)))
        Oyente.Start()
        Do
            Using Cliente = Oyente.AcceptTcpClient(), Flujo = Cliente.GetStream(),
                  Lector As New StreamReader(Flujo, Text.Encoding.UTF8), Escritor As New StreamWriter(Flujo, Text.Encoding.ASCII) With {.NewLine = vbCrLf, .AutoFlush = True}
                Try
                    Escritor.WriteLine("220 127.0.0.1 SMTP")
                    Do
                        Dim Linea = Lector.ReadLine()
                        If Linea Is Nothing Then Exit Do
                        Select Case Linea.Split(" "c)(0).ToUpperInvariant()
                            Case "EHLO", "HELO" : Escritor.WriteLine("250 127.0.0.1")
                            Case "DATA"
                                Escritor.WriteLine("354 End data with <CR><LF>.<CR><LF>")
                                Dim Mensaje As New Text.StringBuilder
                                Linea = Lector.ReadLine()
                                Do Until Linea Is Nothing OrElse Linea = "."
                                    Mensaje.Append(If(Linea.StartsWith("."), Linea.Substring(1), Linea)).Append(vbCrLf)
                                    Linea = Lector.ReadLine()
                                Loop
                                Dim Archivo = Path.Combine(Args(1), Now.ToString("yyyyMMdd-HHmmss-fff") & ".eml")
                                File.WriteAllText(Archivo, Mensaje.ToString())
                                Console.WriteLine("Guardado: " & Archivo)
                                Escritor.WriteLine("250 OK")
                            Case "QUIT" : Escritor.WriteLine("221 Bye") : Exit Do
                            Case Else : Escritor.WriteLine("250 OK") ' MAIL, RCPT, RSET, NOOP
                        End Select
                    Loop
                Catch ex As IOException
                End Try
            End Using
        Loop
    End Sub
End Module
