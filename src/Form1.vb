' Drives a serial-connected unit from a Windows form: the user picks a COM port, reads four speed
' settings from the unit, edits them and writes them back as checksummed text frames. btnRead
' sends a fixed read frame, BufferToResult reduces each reply line to its value, and the values
' fill the text boxes and numeric controls; grpVset and grpOVT stay disabled until that read has
' run. btnV1T and btnOVT check the numeric controls, build frames with ValToCommand and send them
' through SerialeWriteRead, then show the reply with ListResult. Password-gated groups send a
' single typed frame or replay frames read from a text file, and every serial call uses selPort,
' which ComboBox1 sets.
Imports System.IO

Public Class Form1
    ''' <summary>
    ''' Port name passed to every serial call; set only through ComboBox1's selection handler, and
    ''' left as "" at load when no port is listed.
    ''' </summary>
    Public selPort As String
    Public swVersion As String
    ''' <summary>
    ''' Flipped by each correct password entry in btnAdmin_Click; True shows the read, write and
    ''' file-replay groups.
    ''' </summary>
    Public AdminMode As Boolean = False
    ''' <summary>
    ''' Sizes two arrays: Button2 reserves entries 0 to 19 before a read, and btnSave writes entries
    ''' 0 to 20, which is 21 lines.
    ''' </summary>
    Public DimReadArray As Integer = 20


    Private Sub btnRead_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRead.Click
        Dim ValOK As Boolean
        Dim ArrReadcomplete() As String
        Dim ArrRes() As String
        Dim strWrite As String
        ' Fixed read frame in the layout ValToCommand produces: "|RPA~" plus five characters
        ' "00000", then "02CD", which is 717, the sum of the codes of the ten characters before
        ' it, then "*".
        strWrite = "|RPA~0000002CD*"

        Cursor.Current = System.Windows.Forms.Cursors.WaitCursor


        Call SerialeWriteRead(selPort, strWrite, ArrReadcomplete, ValOK)

        ' Shows the raw reply lines in ListBox1 before they are parsed, so the unparsed text stays
        ' visible.
        Call ListResult(ArrReadcomplete)

        Call BufferToResult(ArrReadcomplete, ArrRes)

        ' Index 0 always exists, because BufferToResult starts from a one-slot array even when no
        ' reply line is kept. The later fields are filled only when the reply held enough
        ' non-empty lines.
        txtOVT.Text = ArrRes(0)
        If UBound(ArrRes) >= 1 Then
            txtV1T.Text = ArrRes(1)
        End If
        If UBound(ArrRes) >= 2 Then
            txtV2T.Text = ArrRes(2)
        End If
        If UBound(ArrRes) >= 3 Then
            txtV3T.Text = ArrRes(3)
        End If

        If UBound(ArrRes) >= 4 Then
            ' Only the first two characters of the fifth parsed value are shown as the software
            ' version.
            txtSWV.Text = Mid(ArrRes(4), 1, 2)
        End If

        ' Val reads the leading number from each box, giving 0 for an empty box. Setting Value
        ' outside a NumericUpDown's Minimum to Maximum range raises ArgumentOutOfRangeException.
        numOVT.Value = Val(txtOVT.Text)
        numV1T.Value = Val(txtV1T.Text)
        numV2T.Value = Val(txtV2T.Text)
        numV3T.Value = Val(txtV3T.Text)

        Cursor.Current = System.Windows.Forms.Cursors.Default
        ' These groups were disabled in Form1_Load, so a read must run before the speed groups can
        ' be used.
        grpVset.Enabled = True
        grpOVT.Enabled = True
        Label2.Visible = False

    End Sub

    ''' <summary>
    ''' Parses reply lines into values. Index 0 of arrBuffer is skipped, and empty lines add
    ''' nothing, so arrResult holds one entry per non-empty line from index 1 on, in order.
    ''' </summary>
    Private Sub BufferToResult(ByVal arrBuffer() As String, ByRef arrResult() As String)
        Dim j As Short
        Dim intVal As Short
        Dim strApp As String
        Dim Len1 As Short
        Dim intCount As Short
        intCount = 0
        ' Starting with one slot means a reply with no usable line still yields a one-element
        ' array, which btnRead relies on.
        ReDim arrResult(0 To intCount)
        For j = 1 To UBound(arrBuffer)
            strApp = arrBuffer(j)
            If strApp <> "" Then
                ReDim Preserve arrResult(0 To intCount)
                intVal = strApp.IndexOf(":")
                Len1 = Len(strApp)
                ' Keeps the text after the first colon and drops the last five characters.
                ' Example: "OVT:2.5001A2F*" has 14 characters and the colon at index 3, so Mid(s,
                ' 5, 5) gives "2.500". With no colon, intVal is -1 and only the last five
                ' characters are dropped. A length below zero makes Mid raise an error.
                arrResult(intCount) = Mid(strApp, intVal + 2, Len1 - intVal - 6)
                intCount = intCount + 1
            End If
        Next j
    End Sub

    Private Sub Form1_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim i As Integer

        Me.Width = 1028
        swVersion = My.Application.Info.Version.ToString
        Me.Text = Me.Text & " (v" & swVersion & ")"

        Dim AppoArr() As String

        ' GetPortNames returns the ports found on this machine, in the order the system lists
        ' them.
        AppoArr = IO.Ports.SerialPort.GetPortNames()

        For i = 0 To AppoArr.Length - 1
            ComboBox1.Items.Add(AppoArr(i))
        Next
        ' Cleared before the selection below. Selecting an item raises SelectedIndexChanged, which
        ' then sets selPort to that item, so the order of these two steps matters.
        selPort = ""
        ' Selects the last port listed. With no ports the index is -1, nothing is selected, and
        ' selPort stays "".
        ComboBox1.SelectedIndex = AppoArr.Length - 1

        grpVset.Enabled = False
        grpOVT.Enabled = False

    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim i As Integer
        Dim ArrRes() As String
        Dim strWrite As String
        Dim ValOK As Boolean
        ' Entries 0 to DimReadArray - 1 are reserved before the call fills the array.
        ReDim ArrRes(0 To DimReadArray - 1)

        Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

        strWrite = TextBox1.Text

        ' Accepts only a 15-character frame starting with "|" and ending with "*", the length
        ' ValToCommand builds. Its content and checksum are not checked.
        If Len(strWrite) = 15 And Mid(strWrite, 1, 1) = "|" And Mid(strWrite, 15, 1) = "*" Then
            ListBox3.Items.Add(strWrite)
            ListBox3.SelectedIndex = ListBox3.Items.Count - 1
            SerialeWriteRead(selPort, strWrite, ArrRes, ValOK)

            ListBox1.Items.Clear()
            ' ListBox1 is rebuilt with every entry of ArrRes, including empty ones.
            For i = 0 To UBound(ArrRes)
                ListBox1.Items.Add(ArrRes(i))
            Next i
        Else
            MsgBox("String is not compliant with protocol")
        End If

        Cursor.Current = System.Windows.Forms.Cursors.Default
    End Sub

    Private Sub ListResult(ByVal ArrRes() As String)
        Dim i As Integer

        ListBox1.Items.Clear()
        For i = 0 To UBound(ArrRes)
            ListBox1.Items.Add(ArrRes(i))
        Next i
    End Sub

    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged

        selPort = ComboBox1.SelectedItem

    End Sub

    Private Sub btnCustom_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCustom.Click

        Dim filetoUpload As String
        Dim MyReader As StreamReader
        Dim strApp As String
        Dim CountR As Integer
        Dim ArrFile() As String
        Dim ValOK As Boolean
        Dim i As Integer

        filetoUpload = txtFileLoad.Text
        If filetoUpload <> "" Then
            ' Dir returns "" for a path that does not exist, so a missing file takes the same path
            ' as an empty box and nothing is sent.
            If Dir(filetoUpload) = "" Then filetoUpload = ""
        End If

        If filetoUpload <> "" Then
            Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

            CountR = -1
            MyReader = My.Computer.FileSystem.OpenTextFileReader(filetoUpload)
            Do While MyReader.EndOfStream = False
                strApp = MyReader.ReadLine()
                ' A line is kept only if it has exactly 18 characters, with "|" first, "~" fifth
                ' and "*" last. Any other line is skipped without a message.
                If Len(strApp) = 18 Then
                    If Mid(strApp, 1, 1) = "|" And Mid(strApp, 5, 1) = "~" And Mid(strApp, 18, 1) = "*" Then
                        CountR = CountR + 1
                        ReDim Preserve ArrFile(0 To CountR)
                        ArrFile(CountR) = strApp
                    End If
                End If

            Loop
            MyReader.Close()



            ' CountR is still -1 when no line was kept; nothing is sent then.
            If CountR = -1 Then
            Else

                For i = 0 To CountR
                    ListBox3.Items.Add(ArrFile(i))
                    ListBox3.SelectedIndex = ListBox3.Items.Count - 1
                    SerialeWrite(selPort, ArrFile(i), ValOK)
                    ' Refresh repaints the list before Sleep blocks the UI thread. The 500 ms
                    ' pause comes after each frame, so n frames take at least n half-seconds.
                    Me.Refresh()
                    System.Threading.Thread.Sleep(500)
                Next i

            End If

            Cursor.Current = System.Windows.Forms.Cursors.Default


        End If
    End Sub


    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        End
    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        Dim FilePath As String
        Dim OpenFileDialog As OpenFileDialog
        Dim ArrConfig(0 To (DimReadArray)) As String
        Dim i As Integer
        Dim MyWriter As StreamWriter
        Dim x As Integer

        ' Every entry is set to "", so the list below and the saved file both have 21 empty lines.
        For i = 0 To DimReadArray
            ArrConfig(i) = ""
        Next

        ListBox1.Items.Clear()
        For i = 0 To DimReadArray
            ListBox1.Items.Add(ArrConfig(i))
        Next i

        OpenFileDialog = New OpenFileDialog()
        OpenFileDialog.Filter = "Txt files|*.txt|Conf File|*.conf|All file|*.*"
        OpenFileDialog.DefaultExt = "txt"
        OpenFileDialog.InitialDirectory() = System.Environment.CurrentDirectory
        ' Off so that a new file name can be typed; an existing file is overwritten only after a
        ' Yes answer.
        OpenFileDialog.CheckFileExists = False

        If OpenFileDialog.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            FilePath = OpenFileDialog.FileName
            Dim reply As MsgBoxResult
            If IO.File.Exists(FilePath) Then
                reply = MsgBox("Attenzione! Il file selezionato esiste già. Sovrascrivere?", vbYesNo)
            Else
                reply = vbYes
            End If

            If reply = vbYes Then
                Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

                ' Append is False, so an existing file is truncated before the lines are written.
                MyWriter = My.Computer.FileSystem.OpenTextFileWriter(FilePath, False)
                For x = 0 To DimReadArray
                    MyWriter.WriteLine(ArrConfig(x))
                Next x
                MyWriter.Close()
                Cursor.Current = System.Windows.Forms.Cursors.Default

            End If

        Else
            FilePath = ""
        End If

    End Sub

    Private Sub btnFileLoad_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFileLoad.Click
        Dim FilePath As String
        Dim OpenFileDialog As OpenFileDialog

        OpenFileDialog = New OpenFileDialog()
        OpenFileDialog.Filter = "Txt files|*.txt|Conf File|*.conf|All file|*.*"
        OpenFileDialog.DefaultExt = "txt"
        OpenFileDialog.InitialDirectory() = System.Environment.CurrentDirectory

        If OpenFileDialog.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            FilePath = OpenFileDialog.FileName
            ' Only stores the chosen path; btnCustom_Click reads and checks it later.
            txtFileLoad.Text = FilePath
        End If


    End Sub

    Private Sub btnAdmin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdmin.Click
        ' Compared with a fixed string. Wrong text changes nothing and shows no message; each
        ' match flips the admin groups between shown and hidden.
        If txtPassword.Text = "<ADMIN_PASSWORD>" Then
            AdminMode = Not (AdminMode)

            If AdminMode Then
                grpRead.Visible = True
                grpWrite.Visible = True
                grpWriteRozzo.Visible = True
            Else
                grpRead.Visible = False
                grpWrite.Visible = False
                grpWriteRozzo.Visible = False

            End If
        End If

    End Sub

    Private Sub btnSerial_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSerial.Click
        Dim i As Integer
        Dim AppoArr() As String
        AppoArr = IO.Ports.SerialPort.GetPortNames()

        ' The list is rebuilt from the current ports, and the last one is selected as in
        ' Form1_Load.
        ComboBox1.Items.Clear()
        For i = 0 To AppoArr.Length - 1
            ComboBox1.Items.Add(AppoArr(i))
        Next
        ComboBox1.SelectedIndex = AppoArr.Length - 1

    End Sub

    Private Sub btnOVT_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOVT.Click
        Dim strWrite As String
        Dim ValOK As Boolean
        Dim V1Val As Double
        Dim V2Val As Double
        Dim V3Val As Double
        Dim OVTVal As Double
        Dim ArrRes() As String

        strWrite = ""
        V1Val = Convert.ToDouble(numV1T.Value)
        V2Val = Convert.ToDouble(numV2T.Value)
        V3Val = Convert.ToDouble(numV3T.Value)
        OVTVal = Convert.ToDouble(numOVT.Value)

        Cursor.Current = System.Windows.Forms.Cursors.WaitCursor


        ' The bounds are inclusive: 0.08 and 3 are both accepted.
        If OVTVal > 3 Or OVTVal < 0.08 Then
            MsgBox("Warning! OVT speed must be <3 and >0.08")
        Else
            ' The strict comparisons reject an OVT equal to any of V1, V2 or V3. Only the OVT
            ' frame is sent here.
            If V1Val < OVTVal And V2Val < OVTVal And V3Val < OVTVal Then
                Call ValToCommand(numOVT.Value, "OVT", strWrite)
                Call SerialeWriteRead(selPort, strWrite, ArrRes, ValOK)
                Call ListResult(ArrRes)
                MsgBox("To store new values the unit must be turned off and on")
            Else
                MsgBox("Warning! OVT value must be greater than V1, V2, V3")
            End If
        End If

        Cursor.Current = System.Windows.Forms.Cursors.Default

    End Sub

    ''' <summary>
    ''' Builds a 15-character frame for values from 0 up to 9.999. Example: 2.01 with "V1T" gives
    ''' int_val 2 and DecVal 2010, so Dec_Val_1 is 10 and StringVal is "2.010". The codes of
    ''' "|V1T~2.010" sum to 710, which is hex 2C6, so the frame is "|V1T~2.01002C6*". Digits past
    ''' the third decimal are cut off, not rounded.
    ''' </summary>
    Private Sub ValToCommand(ByVal vVal As Double, ByVal Type As String, ByRef OutCommand As String)
        Dim DecVal As Double
        Dim DecVal_dec As Integer
        Dim int_val As Integer
        Dim Dec_Val_1 As Integer
        Dim i As Short
        Dim AsciiVal As Integer
        Dim HexValue As String
        Dim StringVal As String

        int_val = Int(vVal)
        ' Multiplied in Decimal, so a value such as 2.01 is not cut to 2.009 by Double's rounding.
        DecVal = (CDec(vVal) * 1000)
        DecVal_dec = Int(DecVal)
        If int_val > 0 Then
            Dec_Val_1 = DecVal_dec - (1000 * int_val)
        Else
            Dec_Val_1 = DecVal_dec
        End If

        ' Format pads the thousandths to three digits, so 0.08 becomes "0.080".
        StringVal = CStr(int_val) & "." & Format(Dec_Val_1, "000")
        While Len(StringVal) < 5
            StringVal = StringVal & "0"
        End While

        OutCommand = "|" & Type & "~" & StringVal

        AsciiVal = 0
        For i = 1 To Len(OutCommand)
            AsciiVal = AsciiVal + Asc(Mid(OutCommand, i, 1))
        Next
        ' The checksum is the plain sum of the character codes from "|" to the end of the value,
        ' written as hex and zero-padded to four digits.
        HexValue = Hex(AsciiVal)
        While Len(HexValue) < 4
            HexValue = "0" & HexValue
        End While
        OutCommand = OutCommand & HexValue & "*"
    End Sub

    Private Sub btnV1T_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnV1T.Click
        Dim strWrite As String
        Dim ValOK As Boolean
        Dim V1Val As Double
        Dim V2Val As Double
        Dim V3Val As Double
        Dim OVTVal As Double
        Dim ArrRes() As String

        strWrite = ""

        Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

        V1Val = Convert.ToDouble(numV1T.Value)
        V2Val = Convert.ToDouble(numV2T.Value)
        V3Val = Convert.ToDouble(numV3T.Value)
        OVTVal = Convert.ToDouble(numOVT.Value)

        ' Each value must lie in 0 to 3 inclusive. One message appears for each value out of
        ' range, and nothing is sent.
        If V1Val > 3 Or V2Val > 3 Or V3Val > 3 Or V1Val < 0 Or V2Val < 0 Or V3Val < 0 Then
            If V1Val > 3 Or V1Val < 0 Then
                MsgBox("Warning! V1 speed must be <3 and >0")
            End If
            If V2Val > 3 Or V2Val < 0 Then
                MsgBox("Warning! V2 speed must be <3 and >0")
            End If
            If V3Val > 3 Or V3Val < 0 Then
                MsgBox("Warning! V3 speed must be <3 and >0")
            End If
        Else
            ' Requires V1 < V2 < V3 < OVT, strictly. The three frames are sent one after another;
            ' each ListResult replaces ListBox1, so only the V3 reply stays on screen.
            If V1Val < V2Val And V2Val < V3Val And V3Val < OVTVal Then
                Call ValToCommand(V1Val, "V1T", strWrite)
                Call SerialeWriteRead(selPort, strWrite, ArrRes, ValOK)
                Call ListResult(ArrRes)
                Call ValToCommand(V2Val, "V2T", strWrite)
                Call SerialeWriteRead(selPort, strWrite, ArrRes, ValOK)
                Call ListResult(ArrRes)
                Call ValToCommand(V3Val, "V3T", strWrite)
                Call SerialeWriteRead(selPort, strWrite, ArrRes, ValOK)
                Call ListResult(ArrRes)

                MsgBox("To store new values the unit must be turned off and on")
            Else
                MsgBox("Warning! Speed values must be V1 < V2 < V3")
            End If
        End If

        Cursor.Current = System.Windows.Forms.Cursors.Default

    End Sub

    Private Sub numV1T_ValueChanged(sender As System.Object, e As System.EventArgs) Handles numV1T.ValueChanged

    End Sub

    ''' <summary>
    ''' Filters keys typed into numV1T: digits, comma and backspace pass, and a dot becomes a comma.
    ''' Every other key, including "-" (45), is blanked, so a minus sign cannot be typed.
    ''' </summary>
    Private Sub numV1T_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles numV1T.KeyPress
        Dim keyvalue As Integer = Asc(e.KeyChar)

        ' If key is digit [0-9] OR Comma OR Backspace Then
        If (keyvalue > 47 And keyvalue < 58) Then
            ' Then Do Nothing..
            ' If key is Comma OR Backspace Then
        ElseIf (keyvalue = 44 Or keyvalue = 8) Then
            'Do Nothing
            ' If key is dot then...
        ElseIf (keyvalue = 46) Then
            ' then change dot to comma (decimal separator).
            e.KeyChar = ","
        Else
            ' Else empty keyChar
            e.KeyChar = ""
        End If
    End Sub

    ''' <summary>
    ''' Same key filter as numV1T_KeyPress, applied to numV2T.
    ''' </summary>
    Private Sub numV2T_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles numV2T.KeyPress
        Dim keyvalue As Integer = Asc(e.KeyChar)

        ' If key is digit [0-9] OR Comma OR Backspace Then
        If (keyvalue > 47 And keyvalue < 58) Then
            ' Then Do Nothing..
            ' If key is Comma OR Backspace Then
        ElseIf (keyvalue = 44 Or keyvalue = 8) Then
            'Do Nothing
            ' If key is dot then...
        ElseIf (keyvalue = 46) Then
            ' then change dot to comma (decimal separator).
            e.KeyChar = ","
        Else
            ' Else empty keyChar
            e.KeyChar = ""
        End If

    End Sub

    ''' <summary>
    ''' Same key filter as numV1T_KeyPress, applied to numV3T.
    ''' </summary>
    Private Sub numV3T_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles numV3T.KeyPress
        Dim keyvalue As Integer = Asc(e.KeyChar)

        ' If key is digit [0-9] OR Comma OR Backspace Then
        If (keyvalue > 47 And keyvalue < 58) Then
            ' Then Do Nothing..
            ' If key is Comma OR Backspace Then
        ElseIf (keyvalue = 44 Or keyvalue = 8) Then
            'Do Nothing
            ' If key is dot then...
        ElseIf (keyvalue = 46) Then
            ' then change dot to comma (decimal separator).
            e.KeyChar = ","
        Else
            ' Else empty keyChar
            e.KeyChar = ""
        End If
    End Sub
    ''' <summary>
    ''' Same key filter as numV1T_KeyPress, applied to numOVT.
    ''' </summary>
    Private Sub numOVT_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles numOVT.KeyPress
        Dim keyvalue As Integer = Asc(e.KeyChar)

        ' If key is digit [0-9] OR Comma OR Backspace Then
        If (keyvalue > 47 And keyvalue < 58) Then
            ' Then Do Nothing..
            ' If key is Comma OR Backspace Then
        ElseIf (keyvalue = 44 Or keyvalue = 8) Then
            'Do Nothing
            ' If key is dot then...
        ElseIf (keyvalue = 46) Then
            ' then change dot to comma (decimal separator).
            e.KeyChar = ","
        Else
            ' Else empty keyChar
            e.KeyChar = ""
        End If
    End Sub

End Class
