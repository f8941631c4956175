''' <summary>
''' Serial link to the NV57H unit, on the port that Form1 selects. Each exchange opens the port,
''' writes one command and closes the port again.
''' </summary>
Module Seriale

    ''' <summary>
    ''' Writes strWrite and reads the reply lines (CR LF ended) into arrRead from element 0 on, until
    ''' the unit falls silent or the array is full. arrRead always comes back with DimReadArray
    ''' entries, unused ones empty. ValOK is False when the port cannot be used.
    ''' </summary>
    Public Sub SerialeWriteRead(ByVal port As String, ByVal strWrite As String, ByRef arrRead() As String, ByRef ValOK As Boolean)
        Dim i As Integer
        Dim Com As IO.Ports.SerialPort

        ReDim arrRead(0 To Form1.DimReadArray - 1)
        For i = 0 To UBound(arrRead)
            arrRead(i) = ""
        Next

        Com = OpenPort(port)
        ValOK = Com IsNot Nothing
        If ValOK Then
            Com.DiscardInBuffer()
            Com.Write(strWrite)
            Try
                For i = 0 To UBound(arrRead)
                    arrRead(i) = Com.ReadLine()
                Next
            Catch ex As TimeoutException
                ' The unit fell silent: the reply is complete.
            End Try
            Com.Close()
        End If
    End Sub

    ''' <summary>
    ''' Writes strWrite without reading a reply.
    ''' </summary>
    Public Sub SerialeWrite(ByVal port As String, ByVal strWrite As String, ByRef ValOK As Boolean)
        Dim Com As IO.Ports.SerialPort

        Com = OpenPort(port)
        ValOK = Com IsNot Nothing
        If ValOK Then
            Com.Write(strWrite)
            Com.Close()
        End If
    End Sub

    ''' <summary>
    ''' Opens the named port, or tells the user and returns Nothing when it cannot be opened.
    ''' </summary>
    Private Function OpenPort(ByVal port As String) As IO.Ports.SerialPort
        Dim Com As IO.Ports.SerialPort
        Try
            Com = New IO.Ports.SerialPort(port)
            Com.NewLine = vbCrLf
            Com.ReadTimeout = 500
            Com.Open()
            Return Com
        Catch ex As Exception
            MsgBox("Warning! Serial port '" & port & "' cannot be opened: " & ex.Message)
            Return Nothing
        End Try
    End Function

End Module
