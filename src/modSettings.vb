Imports System.IO
Imports System.Xml.Serialization
Imports System.Xml
Imports System

Module MyAppSettingsModule
    ''' <summary>
    ''' This is loaded once, on first use of the module. If the file is missing or unreadable, every
    ''' setting starts at its default.
    ''' </summary>
    Friend g_AppSettings As clsSettings = clsSettings.LoadSettings()

End Module

''' <summary>
''' XmlSerializer writes each public field as an element named after it. A renamed field no longer
''' matches older files and keeps its default.
''' </summary>
<Serializable()> _
Public Class clsSettings

    Public ConnectionString As String
    Public ConnectionStringOrderPicking As String

    ''' <summary>
    ''' Suffix 1 and suffix 2 hold the settings for two separate scanners.
    ''' </summary>
    Public ScannerComPort1 As String
    Public ScannerBaudRate1 As Integer
    Public ScannerParity1 As String
    Public ScannerDataBits1 As Integer
    Public ScannerStopBits1 As String
    Public ScannerHandshake1 As String

    Public ScannerComPort2 As String
    Public ScannerBaudRate2 As Integer
    Public ScannerParity2 As String
    Public ScannerDataBits2 As Integer
    Public ScannerStopBits2 As String
    Public ScannerHandshake2 As String

    Public LastSynchronizedTime As String
    Public SynchronizeTimeSpan As Integer
    Public SynchronizeIntervalTimer As Integer
    Public SynchronizeIncrementMode As Boolean

    Public ScreenAmount As Integer

    Public LastLogTimestamp As DateTime

    Public BarcodeEndOfBag As String

    Public DefaultLockDownStartHour As String
    Public DefaultLockDownStartMin As String
    Public DefaultLockDownStartSec As String
    Public DefaultLockDownEndHour As String
    Public DefaultLockDownEndMin As String
    Public DefaultLockDownEndSec As String

    Public PickslipMachineID As String
    Public PickslipPrinter As String

    Public DeliveryPrintReportPrinter As String
    Public SealLabelPrinter As String


    ''' <summary>
    ''' Writes this instance to the shared settings file. Any error reaches the caller.
    ''' </summary>
    Public Sub SaveSettings()
        Dim objInfo As New FileInfo(SettingsFile)

        ' If the directory does not exist then create the user data directory
        If objInfo.Directory.Exists = False Then
            objInfo.Directory.Create()
        End If

        Dim XmlSer As XmlSerializer
        ' FileMode.Create empties any existing file before writing begins.
        Using FSt As New FileStream(objInfo.FullName, FileMode.Create)
            ' Set up the xml serializer
            XmlSer = New XmlSerializer(GetType(clsSettings))

            ' Write setting to the file
            XmlSer.Serialize(FSt, Me)

            FSt.Flush()
            FSt.Close()
        End Using
    End Sub

    ''' <summary>
    ''' Same as the instance version, but writes the given object instead of this one.
    ''' </summary>
    Public Shared Sub SaveSettings(ByVal objSettings As clsSettings)
        Dim objInfo As New FileInfo(SettingsFile)

        ' If the directory does not exist then create the user data directory
        If objInfo.Directory.Exists = False Then
            objInfo.Directory.Create()
        End If

        Dim XmlSer As XmlSerializer
        Using FSt As New FileStream(objInfo.FullName, FileMode.Create)
            ' Set up the xml serializer
            XmlSer = New XmlSerializer(GetType(clsSettings))


            ' Write setting to the file
            XmlSer.Serialize(FSt, objSettings)

            FSt.Flush()
            FSt.Close()
        End Using
    End Sub

    ''' <summary>
    ''' Writes this instance to a caller-chosen path; the missing directory is created first.
    ''' </summary>
    Public Sub SaveSettings(ByVal strPath As String)
        Dim objInfo As New FileInfo(strPath)

        ' If the directory does not exist then create the user data directory
        If objInfo.Directory.Exists = False Then
            objInfo.Directory.Create()
        End If

        Dim XmlSer As XmlSerializer
        Using FSt As New FileStream(objInfo.FullName, FileMode.Create)
            ' Set up the xml serializer
            XmlSer = New XmlSerializer(GetType(clsSettings))

            ' Write setting to the file
            XmlSer.Serialize(FSt, Me)

            FSt.Flush()
            FSt.Close()
        End Using
    End Sub

    ''' <summary>
    ''' Writes the given object to a caller-chosen path.
    ''' </summary>
    Public Shared Sub SaveSettings(ByVal objSettings As clsSettings, ByVal strPath As String)
        Dim objInfo As New FileInfo(strPath)

        ' If the directory does not exist then create the user data directory
        If objInfo.Directory.Exists = False Then
            objInfo.Directory.Create()
        End If

        Dim XmlSer As XmlSerializer
        Using FSt As New FileStream(objInfo.FullName, FileMode.Create)
            ' Set up the xml serializer
            XmlSer = New XmlSerializer(GetType(clsSettings))


            ' Write setting to the file
            XmlSer.Serialize(FSt, objSettings)

            FSt.Flush()
            FSt.Close()
        End Using
    End Sub

    ''' <summary>
    ''' Never throws. On a missing file or any read or parse error it returns a new default
    ''' instance.
    ''' </summary>
    Public Shared Function LoadSettings() As clsSettings
        Try
            Dim objInfo As New FileInfo(SettingsFile)

            ' If the directory does not exist then create the user data directory
            If objInfo.Directory.Exists = False Then
                ' The directory is created even on a read, so a later save finds it in place.
                objInfo.Directory.Create()
            End If

            ' If the File exists, then load the file
            If objInfo.Exists = True Then
                Dim XmlSer As XmlSerializer
                Using FSt As New FileStream(objInfo.FullName, FileMode.Open, FileAccess.Read)
                    ' Set up the xml serializer
                    XmlSer = New XmlSerializer(GetType(clsSettings))

                    ' Read settings from the file
                    Dim xrs As New XmlReaderSettings
                    ' With DTDs refused and no resolver, the file cannot pull in entities or
                    ' outside resources while it is parsed.
                    xrs.DtdProcessing = DtdProcessing.Prohibit
                    xrs.XmlResolver = Nothing
                    Using xr As XmlReader = XmlReader.Create(FSt, xrs)
                        ' Deserialize returns Object, and this assignment converts it to
                        ' clsSettings implicitly.
                        LoadSettings = XmlSer.Deserialize(xr)
                    End Using

                    FSt.Close()
                End Using
            Else ' No file -- create a new one
                ' A new instance leaves strings Nothing, numbers 0 and Booleans False.
                LoadSettings = New clsSettings
            End If

        Catch ex As Exception
            LoadSettings = New clsSettings
        End Try
    End Function

    ''' <summary>
    ''' Same rules as LoadSettings(), but reads a caller-chosen path.
    ''' </summary>
    Public Shared Function LoadSettings(ByVal strPath As String) As clsSettings
        Try
            Dim objInfo As New FileInfo(strPath)

            ' If the directory does not exist then create the user data directory
            If objInfo.Directory.Exists = False Then
                objInfo.Directory.Create()
            End If

            ' If the File exists, then load the file
            If objInfo.Exists = True Then
                Dim XmlSer As XmlSerializer
                Using FSt As New FileStream(objInfo.FullName, FileMode.Open, FileAccess.Read)
                    ' Set up the xml serializer
                    XmlSer = New XmlSerializer(GetType(clsSettings))

                    ' Read settings from the file
                    Dim xrs As New XmlReaderSettings
                    xrs.DtdProcessing = DtdProcessing.Prohibit
                    xrs.XmlResolver = Nothing
                    Using xr As XmlReader = XmlReader.Create(FSt, xrs)
                        LoadSettings = XmlSer.Deserialize(xr)
                    End Using

                    FSt.Close()
                End Using
            Else ' No file -- create a new one
                LoadSettings = New clsSettings
            End If

        Catch
            LoadSettings = New clsSettings
        End Try
    End Function

    ''' <summary>
    ''' This is one file in the machine-wide common application data folder, so every user of the
    ''' machine shares it. An example is the ProgramData folder, then the fixed subfolder, then
    ''' settings.xml.
    ''' </summary>
    Public Shared ReadOnly Property SettingsFile As String
        Get
            ' Get a place to save the Settings -- Use the common application data area.
            ' Typically <Harddrive>\Documents and Settings\All Users\Application Data. 
            Return IO.Path.Combine(IO.Path.Combine(System.Environment.GetFolderPath( _
                       Environment.SpecialFolder.CommonApplicationData), "Valtatia\Order Picking System"), "settings.xml")
        End Get
    End Property

End Class
