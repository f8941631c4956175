Imports System.Reflection
Imports Serial_NV57H

''' <summary>
''' Drives Form1 as the program creates and shows it, against the unit stand-in that
''' stubs/unit.sh joins to $UNIT_PORT and that logs each command it receives to $UNIT_LOG.
''' </summary>
Public Class Form1Tests
    Implements IDisposable

    Private ReadOnly UnitPort As String = Environment.GetEnvironmentVariable("UNIT_PORT")
    Private form As Form1

    Private Function Start() As Form1
        ' My.MyProject.Forms.Form1 is the default instance the program itself uses. xUnit builds a
        ' new Form1Tests for each test and calls Dispose after it, so each test starts on a
        ' freshly created form once the previous one has been closed.
        form = Serial_NV57H.My.MyProject.Forms.Form1
        form.Show()
        Return form
    End Function

    Private Function Connected() As Form1
        ' Start leaves the last listed port selected, so tests that talk to the unit first select
        ' UNIT_PORT here.
        Start().ComboBox1.SelectedItem = UnitPort
        Return form
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        If form IsNot Nothing Then form.Close()
    End Sub

    ''' <summary>
    ''' The whole log is re-read on each call. Tests take its last lines to see what was sent, and
    ''' compare its length before and after to prove nothing was sent.
    ''' </summary>
    Private Shared Function UnitLog() As String()
        Return IO.File.ReadAllLines(Environment.GetEnvironmentVariable("UNIT_LOG"))
    End Function

    ''' <summary>
    ''' Private handlers are called by name through reflection, with a Nothing sender and
    ''' EventArgs.Empty, so the name must match a non-public instance method with that signature.
    ''' </summary>
    Private Sub Click(handler As String)
        GetType(Form1).GetMethod(handler, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(form, {Nothing, EventArgs.Empty})
    End Sub

    ''' <summary>
    ''' Runs action while a timer answers what it opens: a file dialog gets fileName and Open, a
    ''' message box the button named answer, or is closed. Returns the message boxes' texts.
    ''' </summary>
    Private Shared Function Answering(action As Action, Optional fileName As String = Nothing, Optional answer As String = Nothing) As List(Of String)
        Dim texts As New List(Of String)
        ' This is a Windows Forms timer, so Tick runs on the UI thread. While action blocks in a
        ' modal dialog, that dialog's message loop keeps the ticks coming every 100 ms.
        Dim timer As New Timer With {.Interval = 100}
        AddHandler timer.Tick,
            Sub()
                ' The list is copied first because closing a box or clicking its button changes
                ' Application.OpenForms during the loop.
                For Each box In Application.OpenForms.OfType(Of Form)().Where(Function(f) TypeOf f IsNot Form1).ToList()
                    Dim buttons = box.Controls.OfType(Of Button)()
                    ' GetField returns Nothing for a type without msgbox_text, and that is how a
                    ' file dialog is told apart from a message box.
                    Dim text = box.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
                    If text Is Nothing Then
                        box.Controls.OfType(Of ComboBox)().First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = fileName
                        buttons.First(Function(b) b.Text = "Open").PerformClick()
                    Else
                        texts.Add(text.GetValue(box))
                        ' Access-key ampersands are stripped, so answer can be given as plain
                        ' "Yes" or "No".
                        If answer Is Nothing Then box.Close() Else buttons.First(Function(b) b.Text.Replace("&", "") = answer).PerformClick()
                    End If
                Next
            End Sub
        timer.Start()
        action()
        ' The timer is disposed only after action returns, so no dialog opened by action is left
        ' unanswered.
        timer.Dispose()
        Return texts
    End Function

    <Fact>
    Sub StartListsPortsAndLocksTheSetGroups()
        Start()
        Assert.Equal("Configuration program for NV57H (v" & GetType(Form1).Assembly.GetName().Version.ToString() & ")", form.Text)
        Dim ports = IO.Ports.SerialPort.GetPortNames()
        ' The combo lists exactly GetPortNames, in that order, and selects the last one.
        Assert.Equal(ports, form.ComboBox1.Items.Cast(Of String)())
        Assert.Equal(ports.Last(), form.selPort)
        Assert.False(form.grpVset.Enabled)
        Assert.False(form.grpOVT.Enabled)
    End Sub

    <Fact>
    Sub ScanRebuildsThePortList()
        ' Clearing the list first shows that the scan rebuilds it rather than appending to it.
        Start().ComboBox1.Items.Clear()
        form.btnSerial.PerformClick()
        Assert.Equal(IO.Ports.SerialPort.GetPortNames(), form.ComboBox1.Items.Cast(Of String)())
        Assert.Equal(form.ComboBox1.Items.Count - 1, form.ComboBox1.SelectedIndex)
    End Sub

    <Fact>
    Sub AdministratorModeNeedsThePasswordAndToggles()
        Start().txtPassword.Text = "wrong"
        form.btnAdmin.PerformClick()
        Assert.False(form.grpRead.Visible Or form.grpWrite.Visible Or form.grpWriteRozzo.Visible)
        form.txtPassword.Text = "<ADMIN_PASSWORD>"
        form.btnAdmin.PerformClick()
        Assert.True(form.grpRead.Visible And form.grpWrite.Visible And form.grpWriteRozzo.Visible)
        ' A third click with the right password hides the groups again, so the button toggles.
        form.btnAdmin.PerformClick()
        Assert.False(form.grpRead.Visible Or form.grpWrite.Visible Or form.grpWriteRozzo.Visible)
    End Sub

    <Fact>
    Sub SpinnersTakeADotAsDecimalCommaAndDropOtherKeys()
        Dim wndProc = GetType(Control).GetMethod("WndProc", BindingFlags.NonPublic Or BindingFlags.Instance)
        Start()
        For Each spinner In {form.numV1T, form.numV2T, form.numV3T, form.numOVT}
            Dim box = spinner.Controls.OfType(Of TextBox)().First()
            box.SelectAll()
            For Each key In "1.2x5"
                ' &H102 is WM_CHAR, sent straight to the spinner's text box after SelectAll so the
                ' keys replace its value. For "1.2x5" the dot is taken as the decimal separator
                ' and the x is dropped, giving 1.25.
                wndProc.Invoke(box, {Message.Create(box.Handle, &H102, New IntPtr(AscW(key)), IntPtr.Zero)})
            Next
            Assert.Equal(1.25D, spinner.Value)
        Next
    End Sub

    <Fact>
    Sub SelectFileAndSaveInTheConfigurationGroup()
        Dim path = IO.Path.GetTempFileName()
        Start()
        Answering(Sub() Click("btnFileLoad_Click"), path)
        Assert.Equal(path, form.txtFileLoad.Text)
        ' GetTempFileName has already created the file, so it is deleted here. That way the first
        ' save finds no file and asks nothing.
        IO.File.Delete(path)

        Assert.Empty(Answering(Sub() Click("btnSave_Click"), path))
        ' The save lists 21 lines in ListBox1 and writes the same 21 lines to the file.
        Assert.Equal(21, form.ListBox1.Items.Count)
        Assert.Equal(21, IO.File.ReadAllLines(path).Length)

        IO.File.WriteAllText(path, "kept")
        ' Answering "No" to the overwrite question leaves the file as it was. Answering "Yes"
        ' below replaces it.
        Dim asked = Answering(Sub() Click("btnSave_Click"), path, "No")
        Assert.Contains("Sovrascrivere?", asked.Single())
        Assert.Equal("kept", IO.File.ReadAllText(path))
        Answering(Sub() Click("btnSave_Click"), path, "Yes")
        Assert.Equal(21, IO.File.ReadAllLines(path).Length)
        IO.File.Delete(path)
    End Sub

    <Fact>
    Sub ReadParametersShowsTheUnitsValues()
        Connected().btnRead.PerformClick()
        Assert.Equal("|RPA~0000002CD*", UnitLog().Last())
        ' ListBox1 holds the unit's echo of the command first, then one value line per parameter.
        Assert.Equal("|RPA~0000002CD*", form.ListBox1.Items(0))
        Assert.StartsWith("|OVT:", form.ListBox1.Items(1))
        Assert.Equal(Val(form.txtOVT.Text), Convert.ToDouble(form.numOVT.Value))
        Assert.Equal(Val(form.txtV1T.Text), Convert.ToDouble(form.numV1T.Value))
        Assert.Equal(5, form.txtV3T.Text.Length)
        Assert.Equal(2, form.txtSWV.Text.Length)
        ' A successful read enables the set groups that start out disabled.
        Assert.True(form.grpVset.Enabled And form.grpOVT.Enabled)
        Assert.False(form.Label2.Visible)
    End Sub

    <Fact>
    Sub SetV1V2V3SendsTheThresholds()
        Connected().btnRead.PerformClick()
        form.numV1T.Value = 0.25D
        form.numV2T.Value = 0.75D
        form.numV3T.Value = 1.125D
        Dim said = Answering(Sub() form.btnV1T.PerformClick())
        Assert.Equal({"To store new values the unit must be turned off and on"}, said)
        ' Each value goes out with three decimals, then four hex digits of the sum of the ASCII
        ' codes before them, then "*". For "|V1T~0.250" that sum is 714, or 02CA.
        Assert.Equal({"|V1T~0.25002CA*", "|V2T~0.75002D0*", "|V3T~1.12502CE*"}, UnitLog().Skip(UnitLog().Length - 3))
        form.btnRead.PerformClick()
        Assert.Equal({"0.250", "0.750", "1.125"}, {form.txtV1T.Text, form.txtV2T.Text, form.txtV3T.Text})
    End Sub

    <Fact>
    Sub SetV1V2V3RefusesOutOfRangeOrOrderAndSendsNothing()
        Connected().btnRead.PerformClick()
        Dim sent = UnitLog().Length
        form.numV1T.Value = 0.5D
        ' 3.5 breaks the range check alone. Once V2 becomes 0.4, only the order V1 < V2 fails.
        form.numV2T.Value = 3.5D
        form.numV3T.Value = 1D
        Assert.Equal({"Warning! V2 speed must be <3 and >0"}, Answering(Sub() form.btnV1T.PerformClick()))
        form.numV2T.Value = 0.4D
        Assert.Equal({"Warning! Speed values must be V1 < V2 < V3"}, Answering(Sub() form.btnV1T.PerformClick()))
        Assert.Equal(sent, UnitLog().Length)
    End Sub

    <Fact>
    Sub SetOvtSendsTheValueAsTyped()
        Connected().btnRead.PerformClick()
        ' V3 is set to 1.5 first, so 2.01 lies above every threshold and passes the OVT check.
        form.numV3T.Value = 1.5D
        form.numOVT.Value = 2.01D
        Dim said = Answering(Sub() form.btnOVT.PerformClick())
        Assert.Equal({"To store new values the unit must be turned off and on"}, said)
        Assert.Equal("|OVT~2.01002E4*", UnitLog().Last())
        form.btnRead.PerformClick()
        Assert.Equal("2.010", form.txtOVT.Text)
    End Sub

    <Fact>
    Sub SetOvtRefusesOutOfRangeOrBelowAThresholdAndSendsNothing()
        Connected().btnRead.PerformClick()
        Dim sent = UnitLog().Length
        form.numV3T.Value = 1.5D
        form.numOVT.Value = 0.05D
        Assert.Equal({"Warning! OVT speed must be <3 and >0.08"}, Answering(Sub() form.btnOVT.PerformClick()))
        ' 1.4 is inside the range but below V3, which is 1.5.
        form.numOVT.Value = 1.4D
        Assert.Equal({"Warning! OVT value must be greater than V1, V2, V3"}, Answering(Sub() form.btnOVT.PerformClick()))
        Assert.Equal(sent, UnitLog().Length)
    End Sub

    <Fact>
    Sub SerialStringWriteSendsOnlyProtocolStrings()
        ' Button2 and TextBox1 belong to the administrator groups, so administrator mode is
        ' switched on first.
        Connected().txtPassword.Text = "<ADMIN_PASSWORD>"
        form.btnAdmin.PerformClick()
        form.TextBox1.Text = "|RPA~0000002CD*"
        form.Button2.PerformClick()
        Assert.Equal("|RPA~0000002CD*", form.ListBox3.Items(form.ListBox3.Items.Count - 1))
        Assert.Equal("|RPA~0000002CD*", UnitLog().Last())
        ' The reply to the echoed read command lands in ListBox1, with SWV at index 5 after the
        ' echo and the four values.
        Assert.StartsWith("|SWV:", form.ListBox1.Items(5))

        Dim sent = UnitLog().Length
        ' Without the closing "*" the string is refused before the port is used.
        form.TextBox1.Text = "|RPA~0000002CD"
        Assert.Equal({"String is not compliant with protocol"}, Answering(Sub() form.Button2.PerformClick()))
        Assert.Equal(sent, UnitLog().Length)
    End Sub

    <Fact>
    Sub DownloadSendsTheFilesConfigurationLines()
        Dim path = IO.Path.GetTempFileName()
        ' Only the first and last lines have "~" after a three-character name, and both are 18
        ' characters long. "|C02-…" and "short" are skipped.
        IO.File.WriteAllLines(path, {"|C01~123456780342*", "|C02-123456780342*", "short", "|C03~123456780344*"})
        Connected().txtFileLoad.Text = path
        Click("btnCustom_Click")
        Assert.Equal({"|C01~123456780342*", "|C03~123456780344*"}, form.ListBox3.Items.Cast(Of String)())
        ' The download only writes and never waits for a reply, so the pause gives the unit time
        ' to log what it received.
        Threading.Thread.Sleep(300)
        Assert.Equal({"|C01~123456780342*", "|C03~123456780344*"}, UnitLog().Skip(UnitLog().Length - 2))

        ' A normal read still works after a download.
        form.btnRead.PerformClick()
        Assert.Equal("|RPA~0000002CD*", form.ListBox1.Items(0))

        Dim sent = UnitLog().Length
        IO.File.Delete(path)
        ' With the file gone, ListBox3 keeps the two earlier entries and nothing reaches the unit.
        Click("btnCustom_Click")
        Assert.Equal(2, form.ListBox3.Items.Count)
        Assert.Equal(sent, UnitLog().Length)
    End Sub

    <Fact>
    Sub ReadWithoutAPortTellsTheUserAndGoesOn()
        Start().ComboBox1.SelectedIndex = -1
        ' With no port selected, OpenPort shows its "cannot be opened" message and the read leaves
        ' the text boxes empty.
        Dim said = Answering(Sub() form.btnRead.PerformClick())
        Assert.Contains("cannot be opened", said.Single())
        Assert.Equal("", form.txtOVT.Text)
    End Sub
End Class
