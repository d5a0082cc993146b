' Builds a machine fingerprint from the first processor ID, the C: volume serial and the first
' base board serial, all read through WMI. It then decides whether the key and date held on the
' first line of CS.ris in the startup folder match this machine and are still current.
' IsRegisteredApplication creates that file if needed and passes its first line to IsKeyValid,
' which encrypts each hardware value and compares the result. IsApplicationExpired reads the same
' line for a date, so it needs the file to exist already.
Imports System.Management
Imports System.Security.Cryptography
Imports System.IO
Imports App


Public Class SecurityManager

    ''' <summary>
    ''' Returns the ProcessorId of the first Win32_Processor instance, because the empty check skips
    ''' later processors; an empty string comes back when there are none.
    ''' </summary>
    Public Function GetCPUID() As String

        'Declare a variable to hold the ID
        Dim Id As String = String.Empty

        'Ready the object with the CPUID
        Dim temp As New ManagementClass("Win32_Processor")

        'Get the enumerator
        Dim item As ManagementObject
        Dim collection As ManagementObjectCollection = temp.GetInstances()

        For Each item In collection

            If Id = String.Empty Then
                Id = item.Properties("ProcessorId").Value.ToString
            End If

        Next

        Return Id

    End Function

    Public Function GetHDSerial() As String

        ' Binds straight to the C: logical disk instead of enumerating disks; a null
        ' VolumeSerialNumber makes ToString throw, which IsKeyValid turns into ERROR.
        Dim oHD_Serial As New ManagementObject("Win32_logicaldisk.deviceid=""C:""")
        Dim oFirst As PropertyData
        oFirst = oHD_Serial.Properties("VolumeSerialNumber")
        Return oFirst.Value.ToString

    End Function

    Public Function GetMotherBoard() As String
        Dim moc As System.Management.ManagementObjectCollection
        Dim mc As New ManagementClass("Win32_BaseBoard")
        moc = mc.GetInstances()

        Dim SerialNumber As String = String.Empty
        Dim mo As System.Management.ManagementObject
        ' Only the first base board is read; with no instances the result stays the empty string.
        For Each mo In moc
            SerialNumber = mo.Properties.Item("SerialNumber").Value.ToString
            'Only get the first one
            Exit For
        Next
        GetMotherBoard = SerialNumber
    End Function

    ''' <summary>
    ''' Rebuilds the expected 24-character key for this machine and compares it with the entered
    ''' one. Each hardware value is read twice, once plain for Database.Answer and once to be
    ''' encrypted, and any read failure is replaced by the text ERROR so a key can still be built.
    ''' </summary>
    Public Function IsKeyValid(ByVal ActivationKey As String) As Boolean
        Dim UniqueKey As String = String.Empty
        Dim tempCPUID, tempHDSerial, tempMotherBoardSerial As String

        tempCPUID = ""
        tempHDSerial = ""
        tempMotherBoardSerial = ""

        Dim des As New Simple3Des("ENCRYPTION-KEY-PLACEHOLDER")

        Try
            tempCPUID = GetCPUID().ToUpper.Trim
        Catch ex As Exception
            tempCPUID = "ERROR"
        End Try

        Try
            tempHDSerial = GetHDSerial.ToUpper.Trim
        Catch ex As Exception
            tempHDSerial = "ERROR"
        End Try

        Try
            tempMotherBoardSerial = "MB" & GetMotherBoard.ToUpper.Trim
        Catch ex As Exception
            tempMotherBoardSerial = "ERROR"
        End Try

        ' Example: values P1, S1 and B1 give P1:S1:MBB1; a failed board read gives P1:S1:ERROR,
        ' without the MB prefix.
        Database.Answer = tempCPUID.ToUpper.Trim & ":" & tempHDSerial.ToUpper.Trim & ":" & tempMotherBoardSerial.ToUpper.Trim

        ' Encrypt
        Try
            tempCPUID = des.EncryptData(GetCPUID().ToUpper.Trim).ToUpper
        Catch ex As Exception
            tempCPUID = des.EncryptData("ERROR").ToUpper
        End Try

        Try
            tempHDSerial = des.EncryptData(GetHDSerial().ToUpper.Trim).ToUpper
        Catch ex As Exception
            tempHDSerial = des.EncryptData("ERROR").ToUpper
        End Try

        Try
            tempMotherBoardSerial = des.EncryptData("MB" & GetMotherBoard().ToUpper.Trim).ToUpper
        Catch ex As Exception
            tempMotherBoardSerial = des.EncryptData("ERROR").ToUpper
        End Try

        ' Take last 8 Encr. Chars of each
        tempCPUID = Right(tempCPUID, 8)
        tempHDSerial = Right(tempHDSerial, 8)
        tempMotherBoardSerial = Right(tempMotherBoardSerial, 8)

        ' Three 8-character tails make a 24-character key; Right returns the whole string when an
        ' encrypted value is shorter than 8.
        UniqueKey = tempCPUID & tempHDSerial & tempMotherBoardSerial

        ' Nothing and the empty string both skip the reshaping. Otherwise the key is read as six
        ' 4-character groups with one separator between each, so AAAA-BBBB-CCCC-DDDD-EEEE-FFFF
        ' becomes AAAABBBBCCCCDDDDEEEEFFFF. A key shorter than 29 characters makes Substring
        ' throw, and nothing here catches it.
        If ActivationKey <> Nothing Then
            ' Checking key
            ActivationKey = ActivationKey.Substring(0, 4) & ActivationKey.Substring(5, 4) & ActivationKey.Substring(10, 4) & ActivationKey.Substring(15, 4) & ActivationKey.Substring(20, 4) & ActivationKey.Substring(25, 4)
        End If

        ' Compare the unique serial number with the activation key
        If ActivationKey = UniqueKey Then
            Return True
        Else
            Return False
        End If

    End Function

    Public Function IsRegisteredApplication() As Boolean

        ' Creates an empty CS.ris if it is missing so the reader below can open it; an empty file
        ' makes ReadLine return Nothing, which IsKeyValid then compares without reshaping.
        Dim ActivationFile As String = System.Windows.Forms.Application.StartupPath & "\CS.ris"
        Dim ActKey As String
        Dim sw As StreamWriter
        Dim sr As StreamReader

        If Not (File.Exists(ActivationFile)) Then
            sw = File.AppendText(ActivationFile)
            sw.Close()
        End If

        ' Read Activation key
        sr = New StreamReader(ActivationFile)

        Using sr
            ActKey = sr.ReadLine

            sr.Close()
        End Using

        Dim sm As New SecurityManager

        If sm.IsKeyValid(ActKey) = True Then
            Return True
        Else
            Return False
        End If

    End Function

    ''' <summary>
    ''' Reports expired once today is strictly after a date stored in the first line of CS.ris; both
    ''' dates use 23:59:59, so only the calendar day matters.
    ''' </summary>
    Public Function IsApplicationExpired() As Boolean

        Dim CreationDateStr As String
        Dim CreationDate As Date

        Dim d As String = Now.Day.ToString
        Dim m As String = Now.Month.ToString
        ' Only the last two digits are kept and 20 is put back in front below, so the year 2100
        ' would be read as 2000.
        Dim y As String = Microsoft.VisualBasic.Right(Now.Year.ToString, 2)

        ' The string day is converted to a number for this comparison, and single digits are
        ' zero-padded, e.g. 7 becomes 07.
        If d < 10 Then
            d = "0" & d
        End If

        If m < 10 Then
            m = "0" & m
        End If

        CreationDate = New Date(CInt("20" & y), CInt(m), CInt(d), 23, 59, 59)

        Dim ActivationFile As String = System.Windows.Forms.Application.StartupPath & "\CS.ris"

        ' Read Activation key
        Dim sr As StreamReader = New StreamReader(ActivationFile)

        ' StreamReader throws if CS.ris does not exist, so IsRegisteredApplication should have run
        ' first.
        Using sr
            CreationDateStr = sr.ReadLine
            sr.Close()
        End Using

        Dim da As Integer = 0
        Dim db As Integer = 1

        Dim ma As Integer = 0
        Dim mb As Integer = 2

        Dim ya As Integer = 1
        Dim yb As Integer = 4


        ' Only a line of exactly 30 characters carries a date: day digits at zero-based positions
        ' 29 and 14, month at 24 and 9, year at 19 and 4. For example, characters 1 and 5, 0 and
        ' 6, then 2 and 5 there give 15 June 2025. A non-digit at any of these positions makes the
        ' conversion to Integer throw.
        If Len(CreationDateStr) = 30 Then
            da = CreationDateStr.Substring(29, 1)
            db = CreationDateStr.Substring(14, 1)

            ma = CreationDateStr.Substring(24, 1)
            mb = CreationDateStr.Substring(9, 1)

            ya = CreationDateStr.Substring(19, 1)
            yb = CreationDateStr.Substring(4, 1)

            d = da & db
            m = ma & mb
            y = "20" & ya & yb
        End If

        ' If the line was not 30 characters, d and m still hold today and y holds only the
        ' two-digit year, so this date falls in years 1 to 99 and the method reports expired.
        Dim ActivationDate As New Date(CInt(y), CInt(m), CInt(d), 23, 59, 59)

        If CreationDate > ActivationDate Then
            Return True
        Else
            Return False
        End If

    End Function

End Class
