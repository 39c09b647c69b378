Imports System.Globalization
Imports System.IO
Imports System.Net.Sockets
Imports System.Net
Imports System.Text
Imports System.Security.Cryptography
Imports Microsoft.VisualBasic.FileIO.FileSystem

Namespace AFIPWSClient

#Region "Clase Util"

    Friend Class Util

        ''' <summary>
        ''' Returns the transmit time from the NTP server as UTC, with Kind Unspecified. DNS and UDP
        ''' port 123 must be reachable.
        ''' </summary>
        Public Shared Function ObtenerHoraServidor() As DateTime
            'https://blog.dreamfactory.com/sincronizacion-de-hora-con-ntp/
            'NTP server list
            'http://tf.nist.gov/tf-cgi/servers.cgi

            Dim ntpData = New [Byte](48 - 1) {}

            ntpData(0) = &H1B 'LeapIndicator = 0 (no warning), VersionNum = 3 (IPv4 only), Mode = 3 (Client Mode)
            ' The socket is IPv4 only, so the first address returned must be IPv4 for Connect to
            ' succeed.
            Dim addresses = System.Net.Dns.GetHostEntry(If(System.Configuration.ConfigurationManager.AppSettings("ServidorHoraAFIP"), "time.afip.gov.ar")).AddressList

            'The UDP port number assigned to NTP is 123
            Dim ipEndPoint = New System.Net.IPEndPoint(addresses(0), If(System.Configuration.ConfigurationManager.AppSettings("PuertoHoraAFIP"), "123"))
            'NTP uses UDP
            Dim socket = New System.Net.Sockets.Socket(System.Net.Sockets.AddressFamily.InterNetwork, System.Net.Sockets.SocketType.Dgram, System.Net.Sockets.ProtocolType.Udp)

            socket.Connect(ipEndPoint)

            'Stops code hang if NTP is blocked
            socket.Send(ntpData)
            ' Each of the five receives waits up to two seconds; the last failure reaches the caller.
            socket.ReceiveTimeout = 2000
            Try
                socket.Receive(ntpData)
            Catch
                Try
                    socket.Receive(ntpData)
                Catch
                    Try
                        socket.Receive(ntpData)
                    Catch
                        Try
                            socket.Receive(ntpData)
                        Catch ex As Exception
                            socket.ReceiveTimeout = 2000
                            socket.Receive(ntpData)
                        End Try
                    End Try
                End Try
            End Try
            socket.Close()

            ' Bytes 40 to 47 hold the transmit timestamp: 32 big-endian bits of seconds, then 32
            ' bits of fraction.
            Dim intPart As ULong = CULng(ntpData(40)) << 24 Or CULng(ntpData(41)) << 16 Or CULng(ntpData(42)) << 8 Or CULng(ntpData(43))
            Dim fractPart As ULong = CULng(ntpData(44)) << 24 Or CULng(ntpData(45)) << 16 Or CULng(ntpData(46)) << 8 Or CULng(ntpData(47))

            ' The fraction is scaled by 2^32. For example, &H80000000 adds 500 ms.
            Dim transitMilliseconds = (CDec(intPart) * 1000 + (CDec(fractPart) * 1000) / &H100000000)
            'NTP consists in the number of seconds since 0h on 1 January 1900 , including leap years omitted from the Gregorian calendar prior to 1900 and including leap seconds since 1972
            Dim time = New DateTime(1900, 1, 1).AddMilliseconds(CLng(transitMilliseconds))

            Return time

        End Function

        Public Shared Function ObtenerBytesDesdePEM(ByVal pemString As String, ByVal section As String) As Byte()
            Dim header = String.Format("-----BEGIN {0}-----", section)
            Dim footer = String.Format("-----END {0}-----", section)

            ' If the footer is missing, IndexOf returns -1, [end] goes negative and the result is
            ' Nothing. FromBase64String skips line breaks in the body.
            Dim start As Integer = pemString.IndexOf(header, StringComparison.Ordinal) + header.Length
            Dim [end] As Integer = pemString.IndexOf(footer, start, StringComparison.Ordinal) - start

            If start < 0 OrElse [end] < 0 Then Return Nothing
            Return Convert.FromBase64String(pemString.Substring(start, [end]))
        End Function

        ''' <summary>
        ''' Reads a PKCS#1 RSAPrivateKey DER structure. A new GUID per call gives each key its own
        ''' container. PersistKeyInCsp set to False removes the container when the provider is
        ''' released.
        ''' </summary>
        Public Shared Function DecodeRSAPrivateKey(ByVal privkey As Byte()) As RSACryptoServiceProvider
            Dim csp As New RSACryptoServiceProvider(New CspParameters() With {.KeyContainerName = String.Format("BrateVio {{{0}}}", Guid.NewGuid())})
            Dim parms As RSAParameters
            parms = New RSAParameters()
            Using binr As BinaryReader = New BinaryReader(New MemoryStream(privkey))

                Dim twobytes As UShort = 0
                ' The value is read little-endian. &H8130 is the bytes 30 81 (a SEQUENCE with one
                ' length byte) and &H8230 is 30 82 (two length bytes). The length itself is
                ' skipped.
                twobytes = binr.ReadUInt16
                If twobytes = &H8130 Then binr.ReadByte() _
                Else If twobytes = &H8230 Then binr.ReadInt16() _
                Else Throw New Exception("Unexpected value read")

                twobytes = binr.ReadUInt16
                ' &H102 is the bytes 02 01, an INTEGER of length one, whose value must be the
                ' version 0.
                If twobytes <> &H102 Then Throw New Exception("Unexpected version")
                If binr.ReadByte() <> 0 Then Throw New Exception("Unexpected value read")

                ' The fields must be read in the order the structure defines them.
                parms.Modulus = binr.ReadBytes(GetIntegerSize(binr))
                parms.Exponent = binr.ReadBytes(GetIntegerSize(binr))
                parms.D = binr.ReadBytes(GetIntegerSize(binr))
                parms.P = binr.ReadBytes(GetIntegerSize(binr))
                parms.Q = binr.ReadBytes(GetIntegerSize(binr))
                parms.DP = binr.ReadBytes(GetIntegerSize(binr))
                parms.DQ = binr.ReadBytes(GetIntegerSize(binr))
                parms.InverseQ = binr.ReadBytes(GetIntegerSize(binr))

            End Using
            csp.PersistKeyInCsp = False
            csp.ImportParameters(parms)
            Return csp
        End Function

        ''' <summary>
        ''' Reads an INTEGER header and returns its content length minus leading zero bytes. It
        ''' returns 0 if the tag is not 02, so the caller reads an empty array.
        ''' </summary>
        Private Shared Function GetIntegerSize(ByVal binr As BinaryReader) As Integer
            Dim bt As Byte = 0
            Dim count As Integer = 0
            bt = binr.ReadByte()
            If bt <> &H2 Then Return 0
            bt = binr.ReadByte

            If bt = &H81 Then
                count = binr.ReadByte
            Else
                If bt = &H82 Then
                    Dim highbyte = binr.ReadByte
                    Dim lowbyte = binr.ReadByte
                    ' Length bytes are big-endian, so they are swapped into a little-endian Int32.
                    ' Example: 01 00 gives 256.
                    Dim modint As Byte() = {lowbyte, highbyte, &H0, &H0}
                    count = BitConverter.ToInt32(modint, 0)
                Else
                    count = bt
                End If
            End If

            ' Skips sign-padding zeros, then steps back over the first nonzero byte read. Example:
            ' 02 81 81 00 gives 129, then 128 after dropping one zero.
            While binr.ReadByte = 0
                count -= 1
            End While
            binr.BaseStream.Seek(-1, SeekOrigin.Current)
            Return count
        End Function

        Public Shared Function LeerArchivoPEM(ByVal path As String) As String
            Return File.ReadAllText(path, Encoding.UTF8)
        End Function

        ''' <summary>
        ''' Makes one call through the service's client and closes the client after its answer, or aborts it after a
        ''' failure.
        ''' </summary>
        Public Shared Function Llamar(Of TCliente As ICommunicationObject, TRespuesta)(ByVal cliente As TCliente, ByVal llamada As Func(Of TCliente, TRespuesta)) As TRespuesta
            Try
                Llamar = llamada(cliente)
                cliente.Close()
            Catch
                cliente.Abort()
                Throw
            End Try
        End Function

    End Class

#End Region

End Namespace
