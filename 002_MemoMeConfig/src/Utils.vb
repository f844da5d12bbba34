' Device helpers: reads a hardware ID through KernelIoControl, returns the host name, validates a
' card number by its check digit, and reads owner fields from the registry. GetDeviceID loops,
' growing its buffer until the kernel call succeeds, then hex-encodes two byte ranges named in the
' buffer header. GetOwnerInfo decodes one fixed slice of the binary Owner value, chosen by
' OwnerRecord, and cuts it at the first NUL character.
Imports System.Runtime.InteropServices
Imports System.Text
Imports System.ComponentModel

Module Utils

    ''' <summary>
    ''' SetLastError is True, so Marshal.GetLastWin32Error in GetDeviceID returns this call's error
    ''' code.
    ''' </summary>
    <DllImport("CoreDll.dll", EntryPoint:="KernelIoControl", _
     CharSet:=CharSet.Ansi, ExactSpelling:=True, _
     SetLastError:=True)> _
   Function KernelIoControl(ByVal dwIoControlCode As Integer, _
       ByVal lpInBuf As IntPtr, _
       ByVal nInBufSize As Integer, _
       ByVal lpOutBuf As Byte(), _
       ByVal nOutBufSize As Integer, _
       ByRef lpBytesReturned As Integer) As Boolean
    End Function

    Const ERROR_NOT_SUPPORTED As Integer = 50
    Const ERROR_INSUFFICIENT_BUFFER As Integer = 122
    Dim METHOD_BUFFERED As Integer = 0
    Dim FILE_ANY_ACCESS As Integer = 0
    Dim FILE_DEVICE_HAL As Integer = 257
    ''' <summary>
    ''' Evaluates to 257 * 65536 + 21 * 4 = 16842836; the access and method terms are both zero.
    ''' </summary>
    Dim IOCTL_HAL_GET_DEVICEID As Integer = ((FILE_DEVICE_HAL * 65536) Or (FILE_ANY_ACCESS * 16384) Or (21 * 4) Or METHOD_BUFFERED)

    ' Get device ID
    Public Function GetDeviceID() As String

        Dim bGotDeviceID As Boolean = False
        Dim arrOutputBuff As Byte()
        Dim iOutputBuffSize As Integer
        Dim iBytesReturned As Integer

        ' Set an initial size for the output buffer.
        arrOutputBuff = New Byte(19) {}
        ' Twenty bytes is exactly enough for the five 32-bit header fields read after the loop, at
        ' offsets 0, 4, 8, 12 and 16.
        iOutputBuffSize = arrOutputBuff.Length

        ' Copy buffer lenght into the first 4 bytes of the output buffer.
        BitConverter.GetBytes(iOutputBuffSize).CopyTo(arrOutputBuff, 0)
        iBytesReturned = 0

        ' The loop ends only on success or by an exception; each insufficient-buffer reply
        ' enlarges the buffer and retries.
        Do While bGotDeviceID = False

            ' Get device info.
            If KernelIoControl( _
             IOCTL_HAL_GET_DEVICEID, IntPtr.Zero, 0, _
             arrOutputBuff, iOutputBuffSize, iBytesReturned) = True Then
                bGotDeviceID = True

                ' If the buffer we passed is not big enough the API
                ' returns false with ERROR_INSUFFICIENT_BUFFER. This
                ' is not specifically documented anywhere but is
                ' easy to test.
            Else
                Dim iErr As Integer = System.Runtime.InteropServices.Marshal.GetLastWin32Error()
                Select Case iErr
                    Case ERROR_NOT_SUPPORTED
                        Throw New NotSupportedException("IOCTL_HAL_GET_DEVICEID is not supported on this device", New Win32Exception(iErr))
                    ' The driver has written the needed size into the first four bytes. ReDim with
                    ' that value as the upper bound gives one byte more than the size, and the
                    ' size is written back to the header before retrying.
                    Case ERROR_INSUFFICIENT_BUFFER
                        ' Read the minimum buffer size from the first
                        ' four bytes (little-endian) of the output buffer.
                        iOutputBuffSize = BitConverter.ToInt32(arrOutputBuff, 0)

                        ' Resize the output buffer to the minimum
                        ' size and repeat the call.
                        ReDim arrOutputBuff(iOutputBuffSize)

                        ' Copy buffer lenght into the first 4 bytes of the output buffer.
                        BitConverter.GetBytes(iOutputBuffSize).CopyTo(arrOutputBuff, 0)
                    Case Else
                        ' Handle other (unexpected) error conditions here.
                        Throw New Win32Exception(iErr, "Unexpected error")
                End Select
            End If
        Loop

        ' Get the byte array offset and length values from the output buffer.
        Dim dwPresetIDOffset As Integer = BitConverter.ToInt32(arrOutputBuff, 4)
        Dim dwPresetIDSize As Integer = BitConverter.ToInt32(arrOutputBuff, 8)
        Dim dwPlatformIDOffset As Integer = BitConverter.ToInt32(arrOutputBuff, 12)
        Dim dwPlatformIDSize As Integer = BitConverter.ToInt32(arrOutputBuff, 16)

        ' Now extract the preset ID and platform ID bytes from the output buffer.

        Dim strDeviceID As StringBuilder = New StringBuilder()
        Dim i As Integer

        ' The offsets are counted from the buffer start, and each byte becomes two uppercase hex
        ' digits. For example, preset bytes 0x0A, 0xFF and platform byte 0x01 give "0AFF-01".
        For i = dwPresetIDOffset To (dwPresetIDOffset + dwPresetIDSize - 1)
            strDeviceID.Append(String.Format("{0:X2}", arrOutputBuff(i)))
        Next

        strDeviceID.Append("-")

        For i = dwPlatformIDOffset To (dwPlatformIDOffset + dwPlatformIDSize - 1)
            strDeviceID.Append(String.Format("{0:X2}", arrOutputBuff(i)))
        Next

        Return strDeviceID.ToString()
    End Function


    Public Function GetDeviceName() As String

        ' Returns device's host name
        Return System.Net.Dns.GetHostName()

    End Function


    ' Verify credit transactions

    Public Function CheckCC(ByVal CCNo As Object) As Boolean
        Dim BaseNum As Object
        Dim Fact As Object
        Dim I As Object
        Dim Sum As Object
        Dim DigitCC As Object

        ' Lengths 8 and 9 are accepted without checking any digit.
        If Len(CCNo) = 8 Or Len(CCNo) = 9 Then
            Return True
        End If

        BaseNum = 0
        CCNo = CStr(CCNo)
        ' Fact is 0 for an even length and 2 for an odd one. Added to I Mod 2, this makes Sum 1 or
        ' 2 for the character just left of the last one and for every second character further
        ' left, so those are doubled. The last character is the check digit and is left out of the
        ' loop. Non-numeric characters add nothing but still keep their position.
        Fact = 2 * (Len(CCNo) Mod 2)

        For I = Len(CCNo) - 1 To 1 Step -1
            DigitCC = Mid(CCNo, I, 1)
            If IsNumeric(DigitCC) Then
                Sum = (I Mod 2 + Fact)
                If Sum = 0 OrElse Sum = 3 Then
                    BaseNum = BaseNum + CInt(DigitCC)
                ElseIf Sum = 1 OrElse Sum = 2 Then
                    DigitCC = CInt(DigitCC) * 2
                    If DigitCC > 9 Then
                        ' For a doubled digit above 9, this adds 1 + (d - 10) = d - 9; for
                        ' example, 8 doubled to 16 adds 7.
                        BaseNum = BaseNum + DigitCC \ 10 + (DigitCC - 10)
                    Else
                        BaseNum = BaseNum + DigitCC
                    End If
                End If
            End If
        Next
        ' The expected check digit is 10 minus the sum mod 10, with 10 folded to 0. For "18": I=1,
        ' Sum=1, so 1 is doubled to 2, giving 10-2=8, which matches "8" and returns True. Empty
        ' input runs no loop and compares "0" with "", so it returns False.
        BaseNum = 10 - (BaseNum Mod 10)
        If BaseNum > 9 Then
            BaseNum = 0
        End If
        CheckCC = CStr(BaseNum) = Right(CCNo, 1)
    End Function

    Public Function GetOwnerInfo(ByVal OwnerData As OwnerRecord) As String
        Dim CurOwnerInfo As String = ""
        Dim OwnerInfo As String = ""
        Dim i As Int16 = 0
        Dim Reader As Byte()

        Try
            Dim OwnerKey = OpenNETCF.Win32.Registry.CurrentUser.OpenSubKey("ControlPanel\Owner")
            Reader = DirectCast(OwnerKey.GetValue("Owner"), Byte())
            OwnerKey.Close()

            ' Each field is a fixed byte range read as UTF-16: Name 0-71, Company 72-143, Address
            ' 144-515, Telephone 516-564, Email 566-638, with trailing backslashes trimmed.
            Select Case OwnerData
                Case OwnerRecord.Name
                    CurOwnerInfo = System.Text.Encoding.Unicode.GetString(Reader, 0, 72).TrimEnd(New Char() {Chr(92)})

                Case OwnerRecord.Company
                    CurOwnerInfo = System.Text.Encoding.Unicode.GetString(Reader, 72, 72).TrimEnd(New Char() {Chr(92)})

                Case OwnerRecord.Address
                    CurOwnerInfo = System.Text.Encoding.Unicode.GetString(Reader, 144, 372).TrimEnd(New Char() {Chr(92)})

                Case OwnerRecord.Telephone
                    CurOwnerInfo = System.Text.Encoding.Unicode.GetString(Reader, 516, 49).TrimEnd(New Char() {Chr(92)})

                Case OwnerRecord.Email
                    CurOwnerInfo = System.Text.Encoding.Unicode.GetString(Reader, 566, 73).TrimEnd(New Char() {Chr(92)})

            End Select

        Catch ex As NullReferenceException

            ' After either message, Application.Exit returns and execution falls through to the
            ' loop with CurOwnerInfo still empty, so the function returns an empty string.
            MsgBox("Please enter your Owner Name before using this program." & vbCrLf & ex.ToString & vbCrLf & ex.Message)

            Application.Exit()

        Catch ex As Exception

            MsgBox(ex.ToString)
            Application.Exit()


        End Try


        ' Copies characters up to the first NUL; setting i to 9999 pushes the counter past the
        ' length and ends the loop. For example, "Ann" followed by NULs returns "Ann".
        For i = 1 To CurOwnerInfo.Length
            If Asc(Mid(CurOwnerInfo, i, 1)) > 0 Then
                OwnerInfo = OwnerInfo & Mid(CurOwnerInfo, i, 1)
            Else
                i = 9999
            End If
        Next


        GetOwnerInfo = OwnerInfo
    End Function

    Public Enum OwnerRecord
        Name
        Company
        Address
        Telephone
        Email
    End Enum
End Module
