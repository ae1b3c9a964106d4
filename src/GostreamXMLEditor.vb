' Main window where the user chooses the address of the GoStream device and opens the streaming
' and PIP editor windows. The shared fields GSDIPAddress and IPcim_auto hold the chosen device
' address and this machine's IPv4 address; the radio buttons, combo box and manual text box update
' GSDIPAddress. GoStreamFinder.FinderMainAsync is started without awaiting on load, on reconnect
' and when a manual address is confirmed. Loading also starts a background update check that
' compares the running file version with one read from a web JSON reply. Each editor window is
' kept to one instance by a field that is cleared when that window closes.
Imports System.Net.Sockets
Imports System.Runtime.InteropServices
Imports System.Text.RegularExpressions
Imports System.Timers
Imports System.Net
Imports System.Net.NetworkInformation
Imports System.Text
Imports System.Net.Http
Imports System.Text.Json

Public Class GostreamXMLEditor
    Public Shared IPcim_auto As String = String.Empty
    Public Shared GSDIPAddress As String = String.Empty
    Public Shared IPKereses As Boolean = True
    Private Shared ReadOnly vmix_http_kliens As New HttpClient With {.Timeout = TimeSpan.FromSeconds(2)}

    Private streamingForm As StreamingXMLEditor = Nothing
    Private pipForm As PIPAnimator = Nothing

    Private Sub StreamingXMLButton_Click(sender As Object, e As EventArgs) Handles StreamingXMLButton.Click

        ' Manual mode checks the text first. GSDIPAddress and IPKereses are assigned before the
        ' finder is started.
        If ManualIPRadioButton.Checked = True Then
            If IsValidIPAddress(GSDManualPTextBox.Text) Then
                IPKereses = True
                GSDIPAddress = GSDManualPTextBox.Text

                Call GoStreamFinder.FinderMainAsync

                ' The FormClosed handler resets the field, so the next click creates a new window.
                ' The IsDisposed test also covers a form that was disposed without that handler
                ' clearing the field.
                If streamingForm Is Nothing OrElse streamingForm.IsDisposed Then
                    streamingForm = New StreamingXMLEditor
                    ' The label is filled only when the window is created. An open window is only
                    ' brought to the front and keeps the address it was opened with.
                    streamingForm.GSDIPAddressLabel.Text = GSDIPAddress
                    AddHandler streamingForm.FormClosed, Sub(s, args) streamingForm = Nothing
                    streamingForm.Show()
                Else
                    streamingForm.BringToFront()
                    streamingForm.Focus()
                End If
            Else
                MessageBox.Show("Invalid IP format.")
            End If

        Else
            ' LAN mode opens the editor without checking anything, so GSDIPAddress is still an
            ' empty string if no combo item has ever been selected.
            If streamingForm Is Nothing OrElse streamingForm.IsDisposed Then
                streamingForm = New StreamingXMLEditor
                streamingForm.GSDIPAddressLabel.Text = GSDIPAddress
                AddHandler streamingForm.FormClosed, Sub(s, args) streamingForm = Nothing
                streamingForm.Show()
            Else
                streamingForm.BringToFront()
                streamingForm.Focus()
            End If

        End If


    End Sub

    Private Sub PIPXMLButton_Click(sender As Object, e As EventArgs) Handles PIPXMLButton.Click


        If pipForm Is Nothing OrElse pipForm.IsDisposed Then
            pipForm = New PIPAnimator
            AddHandler pipForm.FormClosed, Sub(s, args) pipForm = Nothing
            pipForm.Show()
        Else
            pipForm.BringToFront()
            pipForm.Focus()
        End If

    End Sub

    ''' <summary>
    ''' Takes the first IPv4 address of the first interface that is up and passes the filters, in
    ''' the order GetAllNetworkInterfaces returns them. If nothing matches, IPcim_auto and the label
    ''' stay as they were.
    ''' </summary>
    Private Sub SetIPAddress()
        Dim networkInterfaces = NetworkInterface.GetAllNetworkInterfaces()

        For Each ni In networkInterfaces
            If ni.OperationalStatus = OperationalStatus.Up AndAlso
               ni.NetworkInterfaceType <> NetworkInterfaceType.Loopback AndAlso
               ni.NetworkInterfaceType <> NetworkInterfaceType.Tunnel AndAlso
               ni.NetworkInterfaceType <> NetworkInterfaceType.Ppp AndAlso
               Not ni.Description.ToLower.Contains("virtual") AndAlso
               Not ni.Description.ToLower.Contains("hyper-v") AndAlso
               Not ni.Description.ToLower.Contains("vpn") Then
                ' Csak valódi fizikai (vagy log. fizikai, pl. Wi-Fi) hálózati interface-ek
                For Each ip In ni.GetIPProperties().UnicastAddresses
                    If ip.Address.AddressFamily = Sockets.AddressFamily.InterNetwork Then
                        IPcim_auto = ip.Address.ToString()
                        IPLabel.Text = IPcim_auto
                        Exit Sub
                    End If
                Next
            End If
        Next
    End Sub

    Private Async Sub GostreamXMLEditor_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        CustomTitleBar.CreateCustomTitleBar(Me, "FENVONEX▶ Gotream XML Editor")
        LanSwitchersRadioButton.Checked = True
        Call SetIPAddress()

        ' CheckForUpdateAsync is an Async Sub, so the task from Task.Run ends once it reaches its
        ' first Await. Loading therefore goes on to the finder without waiting for the update
        ' result, and the rest of the check may continue on a pool thread.
        Await Task.Run(Sub() CheckForUpdateAsync())

        Call GoStreamFinder.FinderMainAsync

    End Sub
    ''' <summary>
    ''' Any failure is silently ignored, including a missing or malformed file version.
    ''' </summary>
    Private Async Sub CheckForUpdateAsync()
        Try
            ' Lekérdezzük és relevásunk az aktuális program verzióját
            Dim localFileVersion = FileVersionInfo.GetVersionInfo(Process.GetCurrentProcess().MainModule.FileName)
            ' Version needs at least "major.minor". A null or malformed FileVersion throws here
            ' and ends the check.
            Dim programVersion = New Version(localFileVersion.FileVersion)

            ' Legfrissebb verzió lekérdezése
            Dim latestVersion = Await GetLatestVersionAsync()

            If latestVersion IsNot Nothing AndAlso latestVersion > programVersion Then

                ' A callback értékeit itt definiáljuk, hogy garantáltan a már beállított értékeket kapja
                Dim updateUrl = "https://updates.example/vu_timer/"
                Dim message = $"New version is available.{vbNewLine}{vbNewLine}" &
                      $"Latest version: {latestVersion}{vbNewLine}" &
                      $"Installed version: {programVersion}{vbNewLine}"

                ' Clipboard access must run on the STA UI thread, so a call from a pool thread is
                ' marshalled with Invoke.
                If InvokeRequired Then
                    Invoke(Sub() Clipboard.SetText(updateUrl))
                Else
                    Clipboard.SetText(updateUrl)
                End If

                ' Callback hívása a UI szálon
                If InvokeRequired Then
                    ' Invoke blocks the background continuation until the user closes the dialog.
                    Invoke(Sub() Call New UpdateForm(message, updateUrl).ShowDialog())
                Else
                    Call New UpdateForm(message, updateUrl).ShowDialog()
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Returns Nothing when the request fails, the reply is not JSON, "verzio" is missing, empty or
    ''' not a string, or it cannot be parsed as a Version. Each call creates its own HttpClient with
    ''' the default timeout.
    ''' </summary>
    Private Shared Async Function GetLatestVersionAsync() As Task(Of Version)
        Try
            ' Azonosítók (itt az alkalmazás neve, kiírva és eszkapelve)
            Dim appName As String = "FENVONEX-GoStream-XMLEditor"  ' Alkalmazás neve fixen beállítva
            Dim escapedAppName As String = Uri.EscapeDataString(appName)
            Dim url As String = $"https://updates.example/download/log/softwarestart-log.php?key=YOUR_API_KEY&app={escapedAppName}"

            Using httpClient As New HttpClient()
                Dim response As String = Await httpClient.GetStringAsync(url)

                ' A válasz JSON parse-olása
                Dim json As JsonElement = JsonDocument.Parse(response).RootElement
                Dim verzio As JsonElement
                If json.TryGetProperty("verzio", verzio) Then
                    Dim versionString As String = verzio.GetString()

                    ' Ha a verzió string nem üres, konvertáljuk Version objektummá
                    If Not String.IsNullOrEmpty(versionString) Then
                        Return New Version(versionString)
                    End If
                End If
            End Using
        Catch ex As Exception
            ' Hiba esetén térjen vissza Nothing-gal
        End Try

        ' Ha nincs új verzió vagy hiba történt, térjen vissza Nothing-gal
        Return Nothing
    End Function


    Private Function IsValidIPAddress(ipAddress As String) As Boolean
        Dim ipRegex As New Regex("^((25[0-5]|2[0-4][0-9]|1[0-9][0-9]|[1-9]?[0-9])\.){3}(25[0-5]|2[0-4][0-9]|1[0-9][0-9]|[1-9]?[0-9])$")
        Return ipRegex.IsMatch(ipAddress)
    End Function


    Private Sub GSDManualPTextBox_KeyDown(sender As Object, e As KeyEventArgs) Handles GSDManualPTextBox.KeyDown
        ' If checking the radio button changes its state, its handler runs first and already sets
        ' GSDIPAddress from the valid text. If it was already checked, the finder starts before
        ' the assignment below.
        If e.KeyCode = Keys.Enter AndAlso IsValidIPAddress(GSDManualPTextBox.Text) Then
            ManualIPRadioButton.Checked = True
            Call GoStreamFinder.FinderMainAsync

            GSDIPAddress = GSDManualPTextBox.Text
        End If
    End Sub

    Private Sub GSDIPComboBox_SelectedIndexChanged(sender As Object, e As EventArgs) Handles GSDIPComboBox.SelectedIndexChanged
        ' In manual mode a combo selection is ignored. It takes effect when the LAN button is
        ' checked again through the handler below.
        If GSDIPComboBox.SelectedItem IsNot Nothing AndAlso LanSwitchersRadioButton.Checked Then
            GSDIPAddress = GSDIPComboBox.SelectedItem.ToString()
        End If

    End Sub

    Private Sub ManualIPRadioButton_CheckedChanged(sender As Object, e As EventArgs) Handles ManualIPRadioButton.CheckedChanged
        If ManualIPRadioButton.Checked Then
            If IsValidIPAddress(GSDManualPTextBox.Text) Then
                GSDIPAddress = GSDManualPTextBox.Text
            Else
                MessageBox.Show("Invalid IP format.")
                ' Invalid manual text falls back to LAN mode. This unchecks the manual button and
                ' re-enters this handler with Checked False, which ends there.
                LanSwitchersRadioButton.Checked = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' This runs when the button is checked and also when it is unchecked, because it does not test
    ''' Checked, so any selected combo item is copied on both changes.
    ''' </summary>
    Private Sub LanSwitchersRadioButton_CheckedChanged(sender As Object, e As EventArgs) Handles LanSwitchersRadioButton.CheckedChanged
        If GSDIPComboBox.SelectedItem IsNot Nothing Then
            GSDIPAddress = GSDIPComboBox.SelectedItem.ToString()
        End If
    End Sub

    Private Sub ReConnectButton_Click(sender As Object, e As EventArgs) Handles ReConnectButton.Click
        Call GoStreamFinder.FinderMainAsync
    End Sub

    Private Sub HelpButton_Click(sender As Object, e As EventArgs) Handles HelpButton.Click
        ' Unlike the editor windows, a new help window is created on every click, so several can
        ' be open at once.
        Dim helpForm As New HelpForm()
        helpForm.Show()
    End Sub

End Class
