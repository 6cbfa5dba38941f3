' Wraps a serial port used by a barcode scanner: command methods write short strings to it, and
' received bytes are turned into BarcodeScanned events. Data arrives on the serial port's worker
' thread, is appended to a shared StringBuilder and split at carriage returns; the buffer keeps
' any partial line until more bytes arrive. Events are posted through a hidden control created in
' the constructor, so handlers run on the thread that built the object. Open must be called before
' commands or scans do anything, and Dispose releases the port and the control once.
Imports System.IO.Ports
Imports System.Text
Class clsScanner
    Implements IDisposable

    Public Event BarcodeScanned(ByVal strBarcode As String, ByVal strFormat As String)
    Private WithEvents m_spComPort As SerialPort
    Private m_blnDisposed As Boolean
    Private Delegate Sub DelegateBarcodeScanned(ByVal strBarCode As String, ByVal strFormat As String)
    Private m_sbBuffer As New StringBuilder
    Private m_cInvokeObject As Windows.Forms.Control

    Public Sub New(ByVal portName As String, ByVal baudRate As Integer,
                              ByVal parity As Parity, ByVal dataBits As Integer, ByVal stopBits As StopBits,
                    ByVal handshake As mdlDeclarations.Handshake)
        m_spComPort = New SerialPort(portName, baudRate, parity, dataBits, stopBits)
        ' Only the low two bits map onto System.IO.Ports.Handshake (0 None, 1 XOnXOff, 2
        ' RequestToSend, 3 both); for example, a setting with the RTS flag plus 1 gives XOnXOff
        ' here, while RTS itself is applied as a line state below.
        m_spComPort.Handshake = CType(handshake And 3, System.IO.Ports.Handshake)
        ' Any nonzero result of the And converts to True.
        m_spComPort.RtsEnable = handshake And mdlDeclarations.Handshake.RTS
        m_spComPort.DtrEnable = handshake And mdlDeclarations.Handshake.DTR

        m_cInvokeObject = New Windows.Forms.Control
        ' Creating the handle on the constructing thread ties BeginInvoke calls to that thread.
        m_cInvokeObject.CreateControl()
    End Sub

    ''' <summary>
    ''' Errors are swallowed so that Dispose still marks the object disposed.
    ''' </summary>
    Private Sub Destructor()
        Try
            If m_spComPort IsNot Nothing AndAlso m_spComPort.IsOpen Then
                m_spComPort.Close()
                m_spComPort.Dispose()
                m_spComPort = Nothing
            End If
            m_cInvokeObject.Dispose()
            m_cInvokeObject = Nothing
        Catch ex As Exception

        End Try
    End Sub

    Public Sub Open()
        If m_spComPort IsNot Nothing AndAlso Not m_spComPort.IsOpen Then m_spComPort.Open()
        ' Drops bytes queued before this call so stale partial data is not parsed as a barcode.
        m_spComPort.DiscardInBuffer()
    End Sub

    Public Sub Close()
        If m_spComPort IsNot Nothing AndAlso m_spComPort.IsOpen Then m_spComPort.Close()
    End Sub

    ''' <summary>
    ''' Reports False when there is no port or its state cannot be read.
    ''' </summary>
    Public ReadOnly Property IsOpen As Boolean
        Get
            Try
                If m_spComPort IsNot Nothing Then Return m_spComPort.IsOpen
            Catch ex As Exception

            End Try
            Return False
        End Get
    End Property

    ''' <summary>
    ''' Like every command method below, this writes only while the port is open and ignores write
    ''' errors, so the caller gets no sign of failure.
    ''' </summary>
    Public Sub ResetScanner()
        Try
            If m_spComPort IsNot Nothing AndAlso m_spComPort.IsOpen Then m_spComPort.Write("R")
        Catch ex As Exception

        End Try
    End Sub

    Public Sub DisableScanner()
        Try
            If m_spComPort IsNot Nothing AndAlso m_spComPort.IsOpen Then m_spComPort.Write("D")
        Catch ex As Exception

        End Try
    End Sub

    Public Sub EnableScanner()
        Try
            If m_spComPort IsNot Nothing AndAlso m_spComPort.IsOpen Then m_spComPort.Write("E")
        Catch ex As Exception

        End Try
    End Sub
    Public Sub EmitGoodRead()
        Try
            If m_spComPort IsNot Nothing AndAlso m_spComPort.IsOpen Then m_spComPort.Write("#@101008" & vbCr)
        Catch ex As Exception

        End Try
    End Sub
    Public Sub EmitErrorBeep()
        Try
            If m_spComPort IsNot Nothing AndAlso m_spComPort.IsOpen Then
                m_spComPort.Write("#@////" & vbCr)
                m_spComPort.Write("#@109999" & vbCr)
            End If
        Catch ex As Exception

        End Try
    End Sub
    Public Sub EmitNotOnFile()
        Try
            If m_spComPort IsNot Nothing AndAlso m_spComPort.IsOpen Then m_spComPort.Write("F")
        Catch ex As Exception

        End Try
    End Sub
    Public Sub EmitBeep()
        Try
            If m_spComPort IsNot Nothing AndAlso m_spComPort.IsOpen Then m_spComPort.Write(Chr(1))
        Catch ex As Exception

        End Try
    End Sub
    Private Sub m_spComPort_DataReceived(ByVal sender As Object, ByVal e As System.IO.Ports.SerialDataReceivedEventArgs) Handles m_spComPort.DataReceived
        ' Sized to the bytes waiting right now; more bytes raise another DataReceived.
        Dim bytRead(0 To m_spComPort.BytesToRead - 1) As Byte
        ' Read the data from the scanner
        m_spComPort.Read(bytRead, 0, bytRead.Length)
        ' Add it to our running buffer
        m_sbBuffer.Append(System.Text.Encoding.ASCII.GetString(bytRead))

        Try
            Dim strData As String
            Dim strBarcode As String
            Dim strFormat As String

            ' Get the data from the buffer.
            strData = m_sbBuffer.ToString

            ' Loop while there are data in the buffer to process.  ENd-of-line marks that.
            While strData.Contains(vbCr)
                strBarcode = Nothing
                strFormat = Nothing

                ' Extract the barcode data from the buffer
                strBarcode = strData.Substring(0, strData.IndexOf(vbCr))

                ' Remove from the buffer ASAP in case the event leads to an error and flisk the buffer
                m_sbBuffer.Remove(0, strData.IndexOf(vbCr) + 1)

                ' Now Process it.  If we start with a ], then the next 2 characters are
                'the control/symbology characters and the rest is the data past them.
                If strBarcode.StartsWith("]") AndAlso strBarcode.Length >= 3 Then
                    ' For example, "]E0123" gives format "E0" and barcode "123", and "]E0" alone
                    ' gives an empty barcode that raises no event.
                    strFormat = strBarcode.Substring(1, 2)
                    strBarcode = strBarcode.Substring(3)
                Else
                    ' No format characters — just the plain data.
                    strFormat = ""
                End If

                ' Lines that are empty after parsing raise no event.
                If strBarcode IsNot Nothing AndAlso strBarcode.Length > 0 Then
                    ' We now have read a barcode.  Throw an event, but first make sure to do this on the
                    ' right thread!
                    m_cInvokeObject.BeginInvoke(New DelegateBarcodeScanned(AddressOf InvokeBarcodeScanned), strBarcode, strFormat)
                End If

                ' Re-read after Remove; the loop ends when no carriage return is left.
                strData = m_sbBuffer.ToString
            End While

        Catch ex As Exception
            ' Any failure drops the whole buffer, including an unfinished line.
            m_sbBuffer.Clear()
        End Try
    End Sub

    ''' <summary>
    ''' Runs on the control's thread through BeginInvoke.
    ''' </summary>
    Private Sub InvokeBarcodeScanned(ByVal strBarCode As String, ByVal strFormat As String)
        RaiseEvent BarcodeScanned(strBarCode, strFormat)
    End Sub

    ''' <summary>
    ''' The flag makes repeated calls harmless.
    ''' </summary>
    Public Sub Dispose() Implements System.IDisposable.Dispose
        If Not m_blnDisposed Then
            Destructor()
            m_blnDisposed = True
        End If
        GC.SuppressFinalize(Me)
    End Sub
End Class
