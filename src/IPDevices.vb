' Shows the rows of the IPINFORMATION table, each an IP address with a description, as editable
' rows on a scrolling panel, and writes every change back to the table. LoadIP reads the table
' into two parallel list controls, IPList and DescList, and these lists hold the working data from
' then on. refresh_txt rebuilds the whole panel from the lists and records each row's controls in
' mTable, keyed by row index. Adding, deleting or confirming a row changes the lists, rebuilds the
' panel, then calls UpdateDB, which replaces the table's contents with the lists. Every database
' access opens its own connection through setAndOpenCN and closes it when done.
Imports System.Collections.Generic
Imports System.Data.OleDb
Imports System.Net.Sockets
Imports ADODB

Public Class IPDevices

    ''' <summary>
    ''' Connection, command and recordset are replaced on each setAndOpenCN call, so they only hold
    ''' a live connection between that call and the caller's Close.
    ''' </summary>
    Private cn As New ADODB.Connection
    Private cmd As ADODB.Command
    Private rs As New Recordset

    'variabili figlie della FormBase
    Private WithEvents pannello As Panel
    Private gradino As Label
    ''' <summary>The tooltips of the rows, one for the whole form.</summary>
    Private suggerimenti As New ToolTip
    ''' <summary>
    ''' Maps each row index, stored as a boxed Integer, to the Mesvalues holding that row's text
    ''' boxes and icons. Lookups must use an Integer key, which is why handlers parse the control's
    ''' string Tag first. The table is replaced on every rebuild.
    ''' </summary>
    Private mTable As Hashtable

    Private fields As Mesvalues

    ''' <summary>
    ''' True only while iconOpen_Click runs refresh_txt, so the appended last row is drawn with
    ''' borders as the row being created.
    ''' </summary>
    Private nuovo As Boolean = False
    ''' <summary>
    ''' State of the select-all toggle, flipped by IconSelect_Click independently of the rows' own
    ''' check states.
    ''' </summary>
    Private isSelected As Boolean = False

    ''' <summary>
    ''' Index of the row last typed into, set by the key handlers and read by Timer1_Tick to hide
    ''' that row's OK icon.
    ''' </summary>
    Private z As Integer

#Region "dichiarazioni"

    ''' <summary>
    ''' Ritorna o imposta la variabile mTable
    ''' </summary>
    ''' <value>mTable</value>
    ''' <returns>mTable</returns>
    ''' <remarks></remarks>
    Public Property Table() As Hashtable
        Get
            Return mTable
        End Get
        Set(ByVal value As Hashtable)
            mTable = value
        End Set
    End Property

#End Region

#Region "LoadingForm"

    ''' <summary>
    ''' Quando si carica la pagina
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub IPDevices_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' Any failure while opening the database or building the rows ends up in the single
            ' generic error message below.
            LoadIP()
        Catch ex As Exception
            NorderenMsgBox.ShowDialog(NorderenMsgBox.Tipo.Errors, NorderenMsgBox.Stile.OnlyOk, "Error initializing IP Device.")
        End Try
    End Sub

    ''' <summary>
    ''' Carica o Ricarica la pagina
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub LoadIP()

        ' The two lists are parallel: item n of IPList and item n of DescList form row n, so they
        ' must always be changed together.
        IPList.Items.Clear()
        DescList.Items.Clear()

        ' If the database file is missing, both lists stay empty and no rows are built.
        If Not setAndOpenCN() Then Exit Sub

        rs.Open("SELECT * FROM IPINFORMATION")
        While Not rs.EOF
            ' Values are trimmed, so padding stored in the table is not shown or written back.
            IPList.Items.Add(Trim(rs("IP").Value))
            DescList.Items.Add(Trim(rs("DESCRIZIONE").Value))
            rs.MoveNext()
        End While

        rs.Close()
        cn.Close()

        refresh_txt()

    End Sub

    ''' <summary>
    ''' Setting, Openning database
    ''' </summary>
    ''' <remarks></remarks>
    Private Function setAndOpenCN() As Boolean

        ' A new Recordset and Connection are made on every call, replacing the previous ones,
        ' which their callers close once done.
        rs = New Recordset
        cn = New ADODB.Connection

        ' The file is checked before Open, so a missing file gives a message and a False result
        ' instead of an exception.
        If Not IO.File.Exists(RibbonMenu.PathVoCEip) Then
            NorderenMsgBox.ShowDialog(NorderenMsgBox.Tipo.Errors, NorderenMsgBox.Stile.OnlyOk, "Error loading vo-CEip.mdb")
            ' Returns before opening cn: the caller stops there.
            Return False
        End If

        'carica i dati in memoria
        cn.ConnectionString = RibbonMenu.ConnVoCEip
        cn.Open()
        rs.ActiveConnection = cn
        cmd = New Command
        cmd.ActiveConnection = cn
        Return True

    End Function

    ''' <summary>
    ''' Refresh della pagina
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub refresh_txt()

        ' VB array bounds are upper bounds, so each array has one slot more than there are rows
        ' and the last slot stays unset.
        Dim TxtIPAddress(IPList.Items.Count) As TextBox
        Dim TxtDescription(IPList.Items.Count) As TextBox

        'PICTURES
        Dim icoDownload(IPList.Items.Count) As PictureBox   'icona Download
        Dim icoWarn(IPList.Items.Count) As PictureBox   'icona warning
        Dim icoOk(IPList.Items.Count) As PictureBox       'icona Ok
        Dim icoCheck(IPList.Items.Count) As PictureBox   'icona CheckBox
        Dim icoSelect(IPList.Items.Count) As PictureBox   'icona Select All
        Dim icoDel(IPList.Items.Count) As PictureBox        'icona Del

        'VARIABLES
        Dim x As Integer    'Width total
        Dim y As Integer    'Height total
        Dim i As Integer    'Increment
        Dim z As Integer    'Counter

        x = 20
        y = 20

        ' Rows are 25 pixels apart starting at 20, so row z sits at Top 20 + 25*z; row 3, for
        ' example, is at 95.
        i = 25

        ' The old panel is taken off the form before anything is built, and it is kept in vecchio
        ' until IconOpen has been moved out of it.
        If Me.Controls.Contains(pannello) Then
            Me.Controls.Remove(pannello)
        End If

        Dim vecchio As Panel = pannello
        pannello = New Panel
        ' Clears the tooltips tied to the previous rows' icons, which are about to be discarded.
        suggerimenti.RemoveAll()
        gradino = New Label()
        ' A new table is built each time, so Mesvalues from before the rebuild refer to controls
        ' that no longer show.
        mTable = New Hashtable()

        For z = 0 To IPList.Items.Count - 1

            fields = New Mesvalues

            ' al primo giro z = 0
            'TxtIPAddress
            TxtIPAddress(z) = New TextBox
            TxtIPAddress(z).Font = New System.Drawing.Font("Calibri", 11, FontStyle.Regular)
            TxtIPAddress(z).BackColor = Color.SlateGray
            TxtIPAddress(z).Left = 40 ' come il figlio che mi serve deve essere staccato 20 pixel
            TxtIPAddress(z).Top = y + (i * z)
            ' The Tag set below is the row index as a string; every handler uses it to find the
            ' row in mTable.
            TxtIPAddress(z).Text = IPList.Items.Item(z).ToString
            ' Only the last row gets a border, and only during an add, marking it as the blank row
            ' to fill in.
            If nuovo = True And z = IPList.Items.Count - 1 Then
                TxtIPAddress(z).BorderStyle = BorderStyle.FixedSingle
            Else
                TxtIPAddress(z).BorderStyle = BorderStyle.None
            End If
            TxtIPAddress(z).Tag = z.ToString
            ' Tab order alternates IP then description row by row: row 2 gets 4 and 5.
            TxtIPAddress(z).TabIndex = (z * 2)
            TxtIPAddress(z).Height = 14
            TxtIPAddress(z).Width = 100
            TxtIPAddress(z).ForeColor = Color.WhiteSmoke
            AddHandler TxtIPAddress(z).MouseEnter, AddressOf Txt_MouseEnter
            AddHandler TxtIPAddress(z).MouseLeave, AddressOf Txt_MouseLeave
            AddHandler TxtIPAddress(z).KeyDown, AddressOf TxtIP_KeyDown
            AddHandler TxtIPAddress(z).Leave, AddressOf Txt_Leave
            AddHandler TxtIPAddress(z).Enter, AddressOf Txt_Enter
            pannello.Controls.Add(TxtIPAddress(z))
            fields.Name = TxtIPAddress(z)

            'TxtDescription
            TxtDescription(z) = New TextBox
            TxtDescription(z).Font = New System.Drawing.Font("Calibri", 11, FontStyle.Regular)
            TxtDescription(z).BackColor = Color.SlateGray
            TxtDescription(z).Left = 140
            TxtDescription(z).Top = y + (i * z)
            TxtDescription(z).Text = DescList.Items.Item(z).ToString
            If nuovo = True And z = DescList.Items.Count - 1 Then
                TxtDescription(z).BorderStyle = BorderStyle.FixedSingle
            Else
                TxtDescription(z).BorderStyle = BorderStyle.None
            End If
            TxtDescription(z).Tag = z.ToString
            TxtDescription(z).TabIndex = (z * 2) + 1
            TxtDescription(z).Height = 20
            TxtDescription(z).Width = 165
            TxtDescription(z).ForeColor = Color.WhiteSmoke
            AddHandler TxtDescription(z).MouseEnter, AddressOf Txt_MouseEnter
            AddHandler TxtDescription(z).MouseLeave, AddressOf Txt_MouseLeave
            AddHandler TxtDescription(z).KeyDown, AddressOf TxtInformation_KeyDown
            AddHandler TxtDescription(z).Leave, AddressOf Txt_Leave
            AddHandler TxtDescription(z).Enter, AddressOf Txt_Enter
            pannello.Controls.Add(TxtDescription(z))
            fields.Description = TxtDescription(z)

            'PictureBox icoWarn
            icoWarn(z) = New PictureBox()
            ' The warning, OK and download icons share Left 18 and start hidden; the handlers show
            ' one at a time to the left of the IP box.
            icoWarn(z).Image = Me.iconWarning.Image
            icoWarn(z).SizeMode = PictureBoxSizeMode.Zoom
            icoWarn(z).BackColor = Color.SlateGray
            icoWarn(z).Height = 20
            icoWarn(z).Width = 20
            icoWarn(z).Left = 18
            icoWarn(z).Top = y + (i * z)
            icoWarn(z).Tag = z.ToString
            icoWarn(z).Visible = False
            pannello.Controls.Add(icoWarn(z))
            fields.IcoWarn = icoWarn(z)

            'PictureBox icoOk
            icoOk(z) = New PictureBox()
            icoOk(z).Image = Me.iconOk.Image
            icoOk(z).SizeMode = PictureBoxSizeMode.Zoom
            icoOk(z).BackColor = Color.SlateGray
            icoOk(z).Height = 20
            icoOk(z).Width = 20
            icoOk(z).Left = 18
            icoOk(z).Top = y + (i * z)
            icoOk(z).Tag = z.ToString
            icoOk(z).Visible = False
            pannello.Controls.Add(icoOk(z))
            fields.IcoOk = icoOk(z)

            'PictureBox icoDownload
            icoDownload(z) = New PictureBox()
            icoDownload(z).Image = Me.IconDownload.Image
            icoDownload(z).SizeMode = PictureBoxSizeMode.Zoom
            icoDownload(z).BackColor = Color.SlateGray
            icoDownload(z).Height = 20
            icoDownload(z).Width = 20
            icoDownload(z).Left = 18
            icoDownload(z).Top = y + (i * z)
            icoDownload(z).Tag = z.ToString
            icoDownload(z).Visible = False
            pannello.Controls.Add(icoDownload(z))
            fields.IcoDownload = icoDownload(z)

            'PictureBox ICoCheck
            icoCheck(z) = New PictureBox()
            ' Row action icons use the same Image objects as the template icons.
            ' IPDevice_MouseMove and Txt_MouseEnter rely on that to tell them apart from the
            ' status icons.
            icoCheck(z).Image = IconMark.Image
            icoCheck(z).SizeMode = PictureBoxSizeMode.Zoom
            icoCheck(z).BackColor = Color.SlateGray
            icoCheck(z).Cursor = Cursors.Hand
            icoCheck(z).Height = 18
            icoCheck(z).Width = 20
            ' The check, select and delete icons sit at 305, 325 and 345, after the description
            ' box that ends at 140 + 165 = 305.
            icoCheck(z).Left = 305
            icoCheck(z).Top = y + (i * z)
            icoCheck(z).Tag = z.ToString
            icoCheck(z).Visible = False
            suggerimenti.SetToolTip(icoCheck(z), "Mark/Clear")
            AddHandler icoCheck(z).MouseEnter, AddressOf Txt_MouseEnter
            AddHandler icoCheck(z).MouseLeave, AddressOf Txt_MouseLeave
            AddHandler icoCheck(z).Click, AddressOf IconCheck_Click
            pannello.Controls.Add(icoCheck(z))
            fields.IcoCheck = icoCheck(z)

            'PictureBox icoSelect
            icoSelect(z) = New PictureBox()
            icoSelect(z).Image = iconSelDesAll.Image
            icoSelect(z).SizeMode = PictureBoxSizeMode.Zoom
            icoSelect(z).BackColor = Color.SlateGray
            icoSelect(z).Cursor = Cursors.Hand
            icoSelect(z).Height = 18
            icoSelect(z).Width = 20
            icoSelect(z).Left = 325
            icoSelect(z).Top = y + (i * z)
            icoSelect(z).Tag = z.ToString
            icoSelect(z).Visible = False
            suggerimenti.SetToolTip(icoSelect(z), "Select All/Deselect All")
            AddHandler icoSelect(z).MouseEnter, AddressOf Txt_MouseEnter
            AddHandler icoSelect(z).MouseLeave, AddressOf Txt_MouseLeave
            AddHandler icoSelect(z).Click, AddressOf IconSelect_Click
            pannello.Controls.Add(icoSelect(z))
            fields.IcoSelect = icoSelect(z)

            'PictureBox icoDel
            icoDel(z) = New PictureBox()
            icoDel(z).Image = Me.IconDel.Image
            icoDel(z).SizeMode = PictureBoxSizeMode.Zoom
            icoDel(z).BackColor = Color.SlateGray
            icoDel(z).Cursor = Cursors.Hand
            icoDel(z).Height = 18
            icoDel(z).Width = 20
            icoDel(z).Left = 345
            icoDel(z).Top = y + (i * z)
            icoDel(z).Tag = z.ToString
            icoDel(z).Visible = False
            suggerimenti.SetToolTip(icoDel(z), "Delete")
            AddHandler icoDel(z).MouseEnter, AddressOf Txt_MouseEnter
            AddHandler icoDel(z).MouseLeave, AddressOf Txt_MouseLeave
            AddHandler icoDel(z).Click, AddressOf iconDel_Click
            pannello.Controls.Add(icoDel(z))
            fields.IcoDel = icoDel(z)

            fields.IsChecked = False
            ' Each rebuilt row starts unchecked and in the waiting state, so checks made before a
            ' rebuild are lost.
            fields.Stato = Mesvalues.StatoTerminale.InAttesa


            mTable.Add(z, fields)

        Next

        IconOpen.Left = 20
        ' The loop leaves z equal to the row count, so IconOpen goes just below the last row: with
        ' 3 rows, Top is 20 + 75 + 5 = 100. With no rows the loop body never runs, z stays 0, and
        ' Top is 25.
        IconOpen.Top = y + (i * z) + 5
        IconOpen.Visible = True
        IconOpen.Height = 20
        IconOpen.Width = 28
        IconOpen.BackColor = Color.Transparent
        suggerimenti.SetToolTip(IconOpen, "New")
        ' Adding IconOpen to the new panel moves it out of the removed one, so it survives each
        ' rebuild, and the removed one is released with its rows.
        pannello.Controls.Add(IconOpen)
        If vecchio IsNot Nothing Then vecchio.Dispose()

        ' This label is placed over IconOpen's position but is given no text.
        Dim lblIPDevice As New Label()
        lblIPDevice.BorderStyle = BorderStyle.None
        lblIPDevice.BackColor = Color.SlateGray
        lblIPDevice.Left = IconOpen.Left
        lblIPDevice.Top = IconOpen.Top + 3

        pannello.Controls.Add(lblIPDevice)

        ' The bar starts hidden; Txt_MouseEnter sizes it and shows it only next to a bordered row.
        gradino.BorderStyle = BorderStyle.None
        gradino.BackColor = Color.DimGray
        gradino.Visible = False
        pannello.Controls.Add(gradino)

        pannello.Left = 20
        ' x holds 20 here, so the panel's top edge is 20 pixels down the form.
        pannello.Top = x
        pannello.Height = 393
        pannello.Width = 390
        pannello.BackColor = Color.SlateGray
        pannello.BorderStyle = BorderStyle.FixedSingle
        pannello.AutoScroll = True

        AddHandler pannello.MouseMove, AddressOf IPDevice_MouseMove
        Me.Controls.Add(pannello)

        ' If the last row is the bordered one just added, the panel scrolls to the bottom so it
        ' can be seen; otherwise it scrolls to the top. With no rows, the lookup of key -1 finds
        ' nothing and no scrolling is done.
        If True Then
            If Not (mTable(Integer.Parse(CStr(mTable.Count - 1))) Is Nothing) Then
                If CType(mTable(Integer.Parse(CStr(mTable.Count - 1))), Mesvalues).Name.BorderStyle <> BorderStyle.None Or _
                          CType(mTable(Integer.Parse(CStr(mTable.Count - 1))), Mesvalues).Description.BorderStyle <> BorderStyle.None Then
                    pannello.VerticalScroll.Value = pannello.VerticalScroll.Maximum
                Else
                    pannello.VerticalScroll.Value = pannello.VerticalScroll.Minimum
                End If
            End If
        End If

    End Sub

#End Region

#Region "Utility"

    ''' <summary>
    ''' Mouse move sull'ip device
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Public Sub IPDevice_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseMove, pannello.MouseMove
        ' Moving over the form or panel background hides every row's action icons and the bar. A
        ' focused text box keeps its focus colour.
        If pannello IsNot Nothing Then
            For Each c As Control In pannello.Controls
                If c.GetType() Is GetType(PictureBox) Then
                    If DirectCast(c, PictureBox).Image Is IconDel.Image Or DirectCast(c, PictureBox).Image Is IconMark.Image Or DirectCast(c, PictureBox).Image Is iconSelDesAll.Image Then
                        c.Visible = False
                    End If
                End If
                If c.GetType() Is GetType(TextBox) Then
                    If DirectCast(c, TextBox).Focused Then
                        DirectCast(c, TextBox).BackColor = Color.DarkGray
                    End If
                End If
            Next
            gradino.Visible = False
        End If
    End Sub

    Private Sub Txt_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs)

        ' Works for both text boxes and action icons, because they all carry the same row index in
        ' Tag.
        Dim values As Mesvalues = mTable(Integer.Parse(sender.tag))

        values.Name.BackColor = Color.DimGray
        values.Description.BackColor = Color.DimGray

        values.IcoCheck.Top = values.Name.Top
        values.IcoCheck.Visible = True
        values.IcoCheck.BackColor = Color.DimGray

        values.IcoSelect.Top = values.Name.Top
        values.IcoSelect.Visible = True
        values.IcoSelect.BackColor = Color.DimGray

        values.IcoDel.Top = values.Name.Top
        values.IcoDel.Visible = True
        values.IcoDel.BackColor = Color.DimGray


        ' A bordered description means the row is being created, so a bar fills the space from the
        ' end of the description to the end of the delete icon. Worked example: Left 140 + 165 =
        ' 305, and Width 345 + 20 − 305 = 60.
        If values.Description.BorderStyle <> BorderStyle.None Then
            gradino.Visible = True
            gradino.Top = values.Name.Top
            gradino.Left = values.Description.Left + values.Description.Width
            gradino.Width = values.IcoDel.Left + values.IcoDel.Width - gradino.Left
            gradino.Height = values.Description.Height
        End If

        ' Action icons of every other row are hidden, so at most one row shows them at a time.
        For Each c As Control In pannello.Controls
            If c.GetType() Is GetType(PictureBox) And c.Visible And sender.tag <> c.Tag Then
                If DirectCast(c, PictureBox).Image Is IconDel.Image Or DirectCast(c, PictureBox).Image Is IconMark.Image Or DirectCast(c, PictureBox).Image Is iconSelDesAll.Image Then
                    c.Visible = False
                End If
            End If
        Next

    End Sub

    Private Sub Txt_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Tags at or past the row count are ignored, so only rows present in the current table are
        ' recoloured.
        If sender.tag < mTable.Count Then
            Dim values As Mesvalues = mTable(Integer.Parse(sender.tag))

            ' Checked rows return to khaki rather than grey, so leaving a row does not hide its
            ' check state.
            If values.IsChecked = False Then
                values.Name.BackColor = Color.SlateGray
                values.Description.BackColor = Color.SlateGray
            Else
                values.Name.BackColor = Color.DarkKhaki
                values.Description.BackColor = Color.DarkKhaki
            End If
        End If
    End Sub

    Private Sub Txt_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs)
        CType(sender, TextBox).BackColor = Color.SlateGray
    End Sub

    Private Sub Txt_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs)
        CType(sender, TextBox).BackColor = Color.DarkGray
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' Runs 1500 ms after compute starts it. It stops itself only once it finds row z, hiding
        ' that row's OK icon.
        If z <= mTable.Count Then
            Dim values As Mesvalues = mTable(z)
            If values IsNot Nothing Then
                values.IcoOk.Visible = False
                Timer1.Enabled = False
            End If
        End If
    End Sub

#End Region

#Region "ClickFunctions"

    Private Sub IconCheck_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        ' Hides the hover icons first, so the click leaves the row in its resting colour for the
        ' new check state.
        IPDevice_MouseMove(sender, e)

        Dim values As Mesvalues = mTable(Integer.Parse(sender.tag))

        If values.IsChecked = False Then
            values.Name.BackColor = Color.DarkKhaki
            values.Description.BackColor = Color.DarkKhaki
            values.IsChecked = True
        Else
            values.Name.BackColor = Color.SlateGray
            values.Description.BackColor = Color.SlateGray
            values.IsChecked = False
        End If

    End Sub

    Private Sub IconSelect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        IPDevice_MouseMove(sender, e)

        ' The first click checks every row and the next one clears them all, whatever the rows'
        ' own states were before.
        If isSelected = True Then

            For x = 0 To mTable.Count - 1
                Dim values As Mesvalues = mTable(x)
                values.IsChecked = False
                values.Name.BackColor = Color.SlateGray
                values.Description.BackColor = Color.SlateGray
            Next

            isSelected = False

        ElseIf isSelected = False Then

            For x = 0 To mTable.Count - 1
                Dim values As Mesvalues = mTable(x)
                values.IsChecked = True
                values.Name.BackColor = Color.DarkKhaki
                values.Description.BackColor = Color.DarkKhaki
            Next

            isSelected = True

        End If

    End Sub

    Private Sub iconOpen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles IconOpen.Click
        ' A blank row is added only when the list is empty or the last IP is filled in, so at most
        ' one blank row exists at a time. The blank row is written to the database straight away
        ' by UpdateDB.
        If IPList.Items.Count = 0 Then
            IPList.Items.Add("")
            DescList.Items.Add("")
            Me.Controls.Remove(pannello)
            mTable.Clear()
            ' nuovo is set only around the rebuild, so only this refresh_txt draws the new row
            ' with borders.
            nuovo = True
            refresh_txt()
            UpdateDB()
            nuovo = False
        ElseIf IPList.Items.Item(IPList.Items.Count - 1) <> "" Then
            IPList.Items.Add("")
            DescList.Items.Add("")
            Me.Controls.Remove(pannello)
            mTable.Clear()
            nuovo = True
            refresh_txt()
            UpdateDB()
            nuovo = False
        End If
    End Sub

    Private Sub iconDel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' The icon's Tag gives the row to drop from both lists. The rebuild then renumbers the
        ' remaining rows, and UpdateDB rewrites the table without it.
        IPList.Items.RemoveAt(Integer.Parse(sender.tag))
        DescList.Items.RemoveAt(Integer.Parse(sender.tag))
        Me.Controls.Remove(pannello)
        mTable.Clear()
        nuovo = False
        refresh_txt()
        UpdateDB()
    End Sub

#End Region

#Region "LevedKeyFunction"

    Private Sub TxtIP_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs)

        Dim values As New Mesvalues

        ' Every text box built by refresh_txt has a Tag, so this branch always runs for rows on
        ' the panel.
        If Not String.IsNullOrEmpty(sender.tag) Then

            values = mTable(Integer.Parse(sender.tag))
            values.Name.Text = sender.text 'appoggio il testo nella variabile globale
            values.IcoWarn.Top = sender.top - 2
            ' The warning icon marks the row as having unsaved edits until compute replaces it
            ' with the OK icon.
            values.IcoWarn.Visible = True

            z = Integer.Parse(sender.tag)

        End If

        ' Only Enter commits the row. Other keys just mark the row as edited.
        If e.KeyCode = Keys.Enter Then

            ' Each other row's IP is compared with this row's. A duplicate stops the commit and
            ' leaves the row unsaved with its warning icon.
            For i = 0 To mTable.Count - 1

                If Integer.Parse(sender.tag) <> i Then ' qui mi serve che sia diverso perchè nel ciclo si verifica anche il presente e non posso riscrivere un dato che mi serve modificare

                    Dim app As Mesvalues = mTable(Integer.Parse(i))

                    If app.Name.Text = values.Name.Text Then
                        NorderenMsgBox.ShowDialog(NorderenMsgBox.Tipo.Warning, NorderenMsgBox.Stile.OnlyOk, "IP Address " & values.Name.Text & " already exists. Delete and retry")
                        Exit Sub
                    End If

                End If

            Next

            ' Both fields must be filled before the row is saved. The borders are removed first,
            ' so the rebuild in compute draws the row as a normal one.
            If Not values.Name.Text = "" Then

                If Not values.Description.Text = "" Then

                    sender.BorderStyle = BorderStyle.None
                    values.Description.BorderStyle = BorderStyle.None
                    compute(sender, values)

                Else

                    NorderenMsgBox.ShowDialog(NorderenMsgBox.Tipo.Warning, NorderenMsgBox.Stile.OnlyOk, "Insert Description")

                End If

            Else

                NorderenMsgBox.ShowDialog(NorderenMsgBox.Tipo.Warning, NorderenMsgBox.Stile.OnlyOk, "Insert IP Address")

            End If

        End If
    End Sub

    ''' <summary>
    ''' Mirrors TxtIP_KeyDown for the description box. The duplicate check on Enter still compares
    ''' IP addresses, not descriptions.
    ''' </summary>
    Private Sub TxtInformation_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs)

        Dim values As New Mesvalues

        If Not String.IsNullOrEmpty(sender.tag) Then

            values = mTable(Integer.Parse(sender.tag))
            values.Description.Text = sender.text 'appoggio il testo nella variabile globale
            values.IcoWarn.Top = sender.top - 2
            values.IcoWarn.Visible = True

            z = Integer.Parse(sender.tag)

        End If

        If e.KeyCode = Keys.Enter Then

            For i = 0 To mTable.Count - 1

                If Integer.Parse(sender.tag) <> i Then ' qui mi serve che sia diverso perchè nel ciclo si verifica anche il presente e non posso riscrivere un dato che mi serve modificare

                    Dim app As Mesvalues = mTable(Integer.Parse(i))

                    If app.Name.Text = values.Name.Text Then
                        NorderenMsgBox.ShowDialog(NorderenMsgBox.Tipo.Warning, NorderenMsgBox.Stile.OnlyOk, "IP Address " & values.Name.Text & " already exists. Delete and retry")
                        Exit Sub
                    End If

                End If

            Next

            ' Checks are in the reverse order of TxtIP_KeyDown, so an empty description is
            ' reported before an empty IP.
            If Not values.Description.Text = "" Then

                If Not values.Name.Text = "" Then

                    sender.BorderStyle = BorderStyle.None
                    values.Name.BorderStyle = BorderStyle.None
                    compute(sender, values)

                Else

                    NorderenMsgBox.ShowDialog(NorderenMsgBox.Tipo.Warning, NorderenMsgBox.Stile.OnlyOk, "Insert IP Address")

                End If

            Else

                NorderenMsgBox.ShowDialog(NorderenMsgBox.Tipo.Warning, NorderenMsgBox.Stile.OnlyOk, "Insert Description")

            End If

        End If
    End Sub

    Private Sub compute(ByVal sender As Object, ByVal app As Mesvalues)
        ' Row indexes within the lists overwrite that row; a larger index is appended to both
        ' lists.
        If Integer.Parse(sender.tag) <= IPList.Items.Count - 1 Then
            IPList.Items.Item(Integer.Parse(sender.tag)) = app.Name.Text
            DescList.Items.Item(Integer.Parse(sender.tag)) = app.Description.Text
        Else
            IPList.Items.Add(app.Name.Text)
            DescList.Items.Add(app.Description.Text)
        End If
        ' The rebuild replaces every row control, so the row is fetched again from the new mTable
        ' below before its icons are changed.
        refresh_txt()
        UpdateDB()

        app = mTable(Integer.Parse(sender.tag))
        app.IcoWarn.Visible = False
        ' Rows keep the same Top after a rebuild (20 + 25*index), so the sender's Top still lines
        ' up: for row 2 the OK icon goes to 68.
        app.IcoOk.Top = sender.top - 2
        app.IcoOk.Visible = True

        Timer1.Interval = 1500
        Timer1.Enabled = True

    End Sub

#End Region

#Region "Update_DB"

    ''' <summary>
    ''' Aggiornamento dei dati nel database generico
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub UpdateDB()

        ' The whole table is replaced: all rows are deleted, then the lists are inserted in order.
        ' The lists are the only source of the saved data.
        If Not setAndOpenCN() Then Exit Sub

        cmd.CommandText = "DELETE FROM IPINFORMATION"

        cmd.Execute()

        ' The ? placeholders are filled by parameter order, so IP must be appended before
        ' DESCRIZIONE. This works because setAndOpenCN makes a new Command on each call, so
        ' parameters are not appended twice.
        cmd.CommandText = "INSERT INTO IPINFORMATION (IP, DESCRIZIONE) VALUES (?, ?)"
        cmd.Parameters.Append(cmd.CreateParameter("IP", DataTypeEnum.adVarWChar, ParameterDirectionEnum.adParamInput, 255))
        cmd.Parameters.Append(cmd.CreateParameter("DESCRIZIONE", DataTypeEnum.adVarWChar, ParameterDirectionEnum.adParamInput, 255))

        For i = 0 To IPList.Items.Count - 1
            ' The same two parameters are reused for every row, with only their values changed
            ' before each Execute.
            cmd.Parameters("IP").Value = IPList.Items(i).ToString
            cmd.Parameters("DESCRIZIONE").Value = DescList.Items(i).ToString

            cmd.Execute()
        Next
        cn.Close()

    End Sub

    ''' <summary>
    ''' Controllo di salvataggio su dataBase
    ''' </summary>
    ''' <remarks>se False riCarico</remarks>
    Public Sub CheckModify()
        ' Before the first rebuild, Table is Nothing and nothing is checked.
        Try
            If Not Table Is Nothing Then
                Dim list As New ListBox() : If Not setAndOpenCN() Then Exit Sub

                rs.Open("SELECT * FROM IPINFORMATION")
                While Not rs.EOF
                    list.Items.Add(Trim(rs("IP").Value))
                    rs.MoveNext()
                End While
                rs.Close()
                cn.Close()

                ' Only the row counts are compared, so a change that keeps the number of rows
                ' leaves the form as it is. Any error is shown as a warning, not raised.
                If list.Items.Count <> Table.Count Then
                    Me.LoadIP()
                End If
            End If
        Catch ex As Exception
            NorderenMsgBox.ShowDialog(NorderenMsgBox.Tipo.Warning, NorderenMsgBox.Stile.OnlyOk, ex.Message)
            Exit Sub
        End Try
    End Sub

#End Region

End Class
