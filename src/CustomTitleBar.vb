' Gives a form a borderless, draggable custom title bar with a label and minimize and close
' buttons, and builds a modal help window that uses the same kind of bar. CreateCustomTitleBar and
' ShowHelpWindow both attach the same three mouse handlers to their bar panels. Those handlers
' share the module-level isDragging and startPoint, so only one window can be dragged at a time. A
' drag needs MouseDown first to record the grab offset, then MouseMove events to move the window,
' and MouseUp to end it.
Imports System
Imports System.Drawing
Imports System.Net.Sockets
Imports System.Windows.Forms


Module CustomTitleBar

    ''' <summary>
    ''' Set by MouseDown and cleared by MouseUp; MouseMove moves a window only while it is True.
    ''' </summary>
    Private isDragging As Boolean = False
    ''' <summary>
    ''' Pointer position inside the bar panel at MouseDown, kept as the grab offset.
    ''' </summary>
    Private startPoint As Point = New Point(0, 0)

    ''' <summary>
    ''' Apply this to a form that already has its final width, because the button positions are
    ''' computed only once, here.
    ''' </summary>
    Public Sub CreateCustomTitleBar(targetForm As Form, titleText As String)

        ' Removing the system border also removes the native caption, so the panel below takes its
        ' place.
        targetForm.FormBorderStyle = FormBorderStyle.None

        Dim titleBarPanel As New Panel With {
            .Dock = DockStyle.Top,
            .Height = 30,
            .BackColor = Color.FromArgb(90, 90, 90)
        }
        targetForm.Controls.Add(titleBarPanel)

        'Bezáró gomb létrehozása
        Dim closeButton As New Button()
        closeButton.Text = "X"
        closeButton.Font = New Font("Segoe UI", 9, FontStyle.Bold)
        closeButton.ForeColor = Color.FromArgb(180, 180, 180)
        closeButton.BackColor = Color.FromArgb(90, 90, 90)
        closeButton.FlatStyle = FlatStyle.Flat
        closeButton.Size = New Size(30, 30)
        ' With Width 400 this gives X = 370, so the 30-pixel button ends exactly at the right
        ' edge.
        closeButton.Location = New Point(targetForm.Width - 30, 0) ' Jobb felső sarok
        closeButton.FlatAppearance.BorderSize = 0
        AddHandler closeButton.Click, Sub() targetForm.Close()
        titleBarPanel.Controls.Add(closeButton)

        'Kis méret gomb létrehozása
        Dim minimalizeButton As New Button()
        minimalizeButton.Text = "-"
        minimalizeButton.Font = New Font("Segoe UI", 9, FontStyle.Bold)
        minimalizeButton.ForeColor = Color.FromArgb(180, 180, 180)
        minimalizeButton.BackColor = Color.FromArgb(90, 90, 90)
        minimalizeButton.FlatStyle = FlatStyle.Flat
        minimalizeButton.Size = New Size(30, 30)
        ' Sits directly left of the close button: X = Width - 60 to Width - 30.
        minimalizeButton.Location = New Point(targetForm.Width - 60, 0)
        minimalizeButton.FlatAppearance.BorderSize = 0
        AddHandler minimalizeButton.Click, Sub() targetForm.WindowState = FormWindowState.Minimized
        titleBarPanel.Controls.Add(minimalizeButton)


        'Cím létrehozása

        Dim titleLabel As New Label() With {
        .Name = "CustomTitleLabel",
        .Text = titleText,
        .ForeColor = Color.FromArgb(180, 180, 180),
        .Font = New Font("Segoe UI", 10, FontStyle.Bold),
        .AutoSize = True,
        .Location = New Point(10, 5)
    }

        titleBarPanel.Controls.Add(titleLabel) 'A címkét hozzáadjuk a címsorhoz


        'Átrahúzás lehetősége
        AddHandler titleBarPanel.MouseDown, AddressOf TitleBar_MouseDown
        ' Only presses on the panel's own surface start a drag; the label and buttons get their
        ' own mouse events.
        AddHandler titleBarPanel.MouseMove, AddressOf TitleBar_MouseMove
        AddHandler titleBarPanel.MouseUp, AddressOf TitleBar_MouseUp

    End Sub

    Private Sub ShowHelpWindow()
        ' Az új ablak létrehozása
        Dim helpForm As New Form()
        helpForm.Text = ""
        helpForm.Size = New Size(400, 300)
        helpForm.FormBorderStyle = FormBorderStyle.None
        helpForm.StartPosition = FormStartPosition.CenterScreen
        helpForm.BackColor = Color.FromArgb(50, 50, 50)
        helpForm.Padding = New Padding(0, 0, 0, 0)

        ' Saját Title Bar Panel létrehozása
        Dim titleBarPanel As New Panel()
        titleBarPanel.Dock = DockStyle.Top ' Panel a teljes szélességet elfoglalja
        titleBarPanel.Height = 30
        titleBarPanel.BackColor = Color.FromArgb(30, 30, 30)
        helpForm.Controls.Add(titleBarPanel)

        ' Cím létrehozása a Title Bar-ra
        Dim titleLabel As New Label()
        titleLabel.Text = "Súgó"
        titleLabel.ForeColor = Color.White
        titleLabel.Font = New Font("Segoe UI", 10, FontStyle.Bold)
        titleLabel.AutoSize = True
        titleLabel.Location = New Point(10, 5)
        titleBarPanel.Controls.Add(titleLabel)

        ' Bezáró gomb létrehozása a Title Bar-ra
        Dim closeButton As New Button()
        closeButton.Text = "X"
        closeButton.Font = New Font("Segoe UI", 9, FontStyle.Bold)
        closeButton.ForeColor = Color.White
        closeButton.BackColor = Color.FromArgb(150, 0, 0)
        closeButton.FlatStyle = FlatStyle.Flat
        closeButton.Size = New Size(30, 30)
        ' With Width 400 the button covers X 360 to 390, leaving 10 pixels free on the right.
        closeButton.Location = New Point(helpForm.Width - 40, 0)
        closeButton.FlatAppearance.BorderSize = 0
        AddHandler closeButton.Click, Sub() helpForm.Close()
        titleBarPanel.Controls.Add(closeButton)

        ' Szöveg hozzáadása a RichTextBox-hoz
        Dim helpTextBox As New RichTextBox()
        helpTextBox.Dock = DockStyle.Fill
        helpTextBox.Multiline = True
        helpTextBox.ReadOnly = True
        helpTextBox.BackColor = Color.FromArgb(90, 90, 90)
        helpTextBox.ForeColor = Color.White
        helpTextBox.ScrollBars = RichTextBoxScrollBars.Vertical
        helpTextBox.Text = "Itt van az alkalmazás súgója. " & vbCrLf & vbCrLf & "Ez a szöveg több bekezdést tartalmazhat, és görgethető lesz."
        helpTextBox.Margin = New Padding(0, 55, 0, 0)
        helpForm.Controls.Add(helpTextBox)

        ' Átrahúzás lehetősége a saját Title Bar-on
        AddHandler titleBarPanel.MouseDown, AddressOf TitleBar_MouseDown
        AddHandler titleBarPanel.MouseMove, AddressOf TitleBar_MouseMove
        AddHandler titleBarPanel.MouseUp, AddressOf TitleBar_MouseUp

        ' Az ablak megjelenítése
        helpForm.ShowDialog()
        ' ShowDialog blocks until the close button runs Close; a modal form is not disposed by
        ' Close, so it is released here.
        helpForm.Dispose()
    End Sub

    Private Sub TitleBar_MouseDown(sender As Object, e As MouseEventArgs)

        isDragging = True
        ' e.X and e.Y are relative to the panel, so this is the grab offset and not a screen
        ' position.
        startPoint = New Point(e.X, e.Y)

    End Sub

    Private Sub TitleBar_MouseMove(sender As Object, e As MouseEventArgs)

        If isDragging Then
            Dim targetForm = CType(sender, Control).FindForm()
            ' PointToScreen converts the panel point using the form's client origin. That origin
            ' is the panel's origin when the docked panel starts at the client's top-left.
            Dim screenPos = targetForm.PointToScreen(New Point(e.X, e.Y))
            ' Example: form at (200, 300), grabbed at (100, 10), pointer now at (110, 12).
            ' screenPos is (310, 312), so the form moves to (210, 302), the same distance as the
            ' pointer.
            targetForm.Location = New Point(screenPos.X - startPoint.X, screenPos.Y - startPoint.Y)
        End If

    End Sub

    Private Sub TitleBar_MouseUp(sender As Object, e As MouseEventArgs)

        ' The flag is cleared on any bar's MouseUp, because every bar shares it.
        isDragging = False

    End Sub
End Module
