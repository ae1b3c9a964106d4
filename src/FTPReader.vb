Imports System.Windows.Forms
Imports System
Imports System.IO

Imports FluentFTP
Imports System.Net
Imports System.Xml

Module FTPReader
    ''' <summary>
    ''' Loads the device settings into StreamingXMLEditor.xmlDoc. An exception is caught below and
    ''' shown; the document is then left empty, so no earlier file's platforms stay in it.
    ''' </summary>
    Public Sub ReadFileFromFTP()

        Dim Host As String = GostreamXMLEditor.GSDIPAddress
        Dim filePath As String = "/sdcard/stream_setting/Streaming.xml" ' A távoli FTP-szerveren lévő fájl elérési útja

        Try
            ' FTP-kapcsolat létrehozása
            Using ftpClient As New FtpClient(Host) ' Alapértelmezett FTP-portot használ (21)
                ftpClient.Credentials = New NetworkCredential("anonymous", "anonymous") ' Hitelesítési adatok megadása, ha szükséges

                ' Kapcsolódás az FTP-szerverhez
                ftpClient.Connect()

                ' Fájl letöltése a távoli szerverről memóriába olvasással
                Using fileStream As Stream = ftpClient.OpenRead(filePath, FtpDataType.Binary, 0, True)
                    Using memoryStream As New MemoryStream()
                        ' The whole file is buffered so the FTP read completes before parsing
                        ' starts.
                        fileStream.CopyTo(memoryStream)
                        memoryStream.Position = 0 ' Visszaállítja a pozíciót az elején, hogy az XmlDocument olvashassa

                        ' Fájl betöltése XmlDocument objektumba
                        StreamingXMLEditor.xmlDoc = New XmlDocument()
                        StreamingXMLEditor.xmlDoc.Load(memoryStream)
                    End Using
                End Using

                ' FTP-kapcsolat lezárása
                ftpClient.Disconnect()

            End Using
        Catch ex As Exception
            StreamingXMLEditor.xmlDoc = New XmlDocument()
            MessageBox.Show("Hiba történt az XML fájl betöltésekor: " & ex.Message)
        End Try

    End Sub
End Module
