' Scans one /24 subnet for hosts that answer a ping and then accept an FTP connection whose root
' listing is not empty, and fills the editor's IP combo box with them. FinderMainAsync takes the
' range from GetIPRange and starts one task per address, with at most 40 probes running at once.
' Only hosts that reply to the ping go on to TestFTPConnectionAsync. Hits are collected in a
' locked list and shown on the form only after every probe has finished.
Imports FluentFTP
Imports System.Net.NetworkInformation
Module GoStreamFinder

    ''' <summary>
    ''' Reset to False when a scan starts; it becomes True only if at least one host passed both
    ''' checks.
    ''' </summary>
    Public GoStreamFinderStatus As Boolean = False

    Public Function GetIPRange(startIP As String, endIP As String) As List(Of String)

        Dim ipRange As New List(Of String)

        ' An address that is not four numbers gives an empty range, so nothing is probed.
        If Not {startIP, endIP}.All(Function(ip) ip.Split(".").Length = 4 AndAlso ip.Split(".").All(Function(x) Integer.TryParse(x, New Integer))) Then Return ipRange

        ' Octets are not range-checked, and only the fourth octet varies: the first three octets
        ' of endIP are ignored.
        Dim startOctets = startIP.Split(".").Select(Function(x) Integer.Parse(x)).ToArray()
        Dim endOctets = endIP.Split(".").Select(Function(x) Integer.Parse(x)).ToArray()

        For lastOctet As Integer = startOctets(3) To endOctets(3)

            Dim currentIP As String = $"{startOctets(0)}.{startOctets(1)}.{startOctets(2)}.{lastOctet}"
            ipRange.Add(currentIP)
        Next

        Return ipRange

    End Function

    Public Async Sub FinderMainAsync()

        GostreamXMLEditor.GSDIPComboBox.Text = "Searching ..."
        GostreamXMLEditor.GSDIPComboBox.Items.Clear()
        GostreamXMLEditor.GSDIPComboBox.SelectedIndex = -1
        GostreamXMLEditor.GSDIPComboBox.Refresh()

        GostreamXMLEditor.ReConnectButton.Enabled = False

        Dim foundedIPs As New List(Of String)

        ' If neither branch fills these, the empty strings fail GetIPRange's four-part check, so
        ' no address is probed.
        Dim maszk As String = String.Empty
        Dim maszk2 As String = String.Empty

        GoStreamFinderStatus = False

        If GostreamXMLEditor.ManualIPRadioButton.Checked Then
            '					Manuallis
            maszk = GostreamXMLEditor.GSDManualPTextBox.Text
            ' Both ends are the same text, so manual mode probes exactly one address.
            maszk2 = GostreamXMLEditor.GSDManualPTextBox.Text

        Else
            '					Automatikus IP beállítás

            Dim negyesek As String() = GostreamXMLEditor.IPcim_auto.Split(".")
            If negyesek.Length = 4 Then
                ' Automatic mode probes .0 through .255 of the machine's own first three octets.
                maszk = $"{negyesek(0)}.{negyesek(1)}.{negyesek(2)}.0"
                maszk2 = $"{negyesek(0)}.{negyesek(1)}.{negyesek(2)}.255"
            End If

        End If

        Dim options As New ParallelOptions() With {.MaxDegreeOfParallelism = 40}
        ' At most this many probes run at once; the others wait without holding a thread.
        Dim throttle As New Threading.SemaphoreSlim(options.MaxDegreeOfParallelism)

        Dim tasks As New List(Of Task)

        For Each ipAddress As String In GetIPRange(maszk, maszk2)

            tasks.Add(Task.Run(Async Function()

                                   Await throttle.WaitAsync()
                                   Try

                                       Dim reply As PingReply
                                       Using pingSender As New System.Net.NetworkInformation.Ping()

                                           Dim timeout As Integer = 300
                                           reply = pingSender.Send(ipAddress, timeout)
                                       End Using

                                       ' A host that gives no reply within 300 ms is skipped
                                       ' without the FTP test, which keeps most scans short.
                                       If reply.Status = IPStatus.Success Then

                                           Dim isFTPAvailable As Boolean = Await TestFTPConnectionAsync(ipAddress)

                                           If isFTPAvailable Then

                                               ' Many tasks finish at the same time, so the shared
                                               ' list needs a lock. The order of hits follows
                                               ' completion order, not address order.
                                               SyncLock foundedIPs

                                                   foundedIPs.Add(ipAddress)

                                               End SyncLock

                                           End If

                                       End If

                                   Catch ex As Exception
                                   Finally
                                       ' Releasing in Finally frees the slot even when the ping or
                                       ' FTP test throws, so the remaining probes never stall.
                                       throttle.Release()
                                   End Try

                               End Function))

        Next

        Await Task.WhenAll(tasks)

        If foundedIPs.Count > 0 Then

            For Each theIP As String In foundedIPs

                GostreamXMLEditor.GSDIPComboBox.Items.Add(theIP)

            Next

            If GostreamXMLEditor.GSDIPComboBox.Items.Count > 0 Then

                GostreamXMLEditor.GSDIPComboBox.SelectedIndex = 0
                GostreamXMLEditor.GSDIPComboBox.Refresh()

            End If

            GoStreamFinderStatus = True

        Else

            GostreamXMLEditor.GSDIPComboBox.Text = "Not found."
            GoStreamFinderStatus = False

        End If

        GostreamXMLEditor.ReConnectButton.Enabled = True

        GostreamXMLEditor.LanSwitchersRadioButton.Enabled = True

        GostreamXMLEditor.IPKereses = False

    End Sub

    ''' <summary>
    ''' Connects on port 21 with no encryption and passive data connections. It returns True only if
    ''' the root listing has at least one entry. A failed connect or listing returns False, and so
    ''' does falling out of the function after an empty listing.
    ''' </summary>
    Public Async Function TestFTPConnectionAsync(ipAddress As String) As Task(Of Boolean)

        Using ftpClient As New FtpClient(ipAddress)

            With ftpClient

                .Port = 21
                .Config.EncryptionMode = FtpEncryptionMode.None
                .Config.DataConnectionConnectTimeout = 1000
                .Config.DataConnectionType = FtpDataConnectionType.PASV

                Try

                    .Connect()

                    If ftpClient.IsConnected Then

                        Dim listing = ftpClient.GetListing("/")

                        For Each item In listing

                            ' Returning on the first item makes this loop a check that the listing
                            ' is not empty.
                            Return True

                        Next

                    End If
                Catch ex As Exception
                    Return False
                End Try

            End With

        End Using

    End Function

End Module
