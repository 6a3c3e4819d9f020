''' <summary>
''' Checks whether this install holds a valid free-tier or full-tier registration. The serial is
''' read from the "sreg" registry value with its dashes removed, and the ID comes from "soid". Each
''' check rebuilds the expected code with GenerateRegCode, using the lowercased ID and the MD5 of
''' that tier's secret, then compares it with the serial. Any read failure, empty value or exception
''' counts as unregistered.
''' </summary>
Module register
    Public Function isREGISTEREDFree() As Boolean
        Dim srl As String
        Dim soi As String

        Try
            ' Dashes are stripped so a serial typed in grouped form still matches the undashed
            ' code that GenerateRegCode returns.
            srl = Replace(DDXLibrary.DDX.Registry.RegStringRead("", "sreg", ""), "-", "", 1, -1)
            soi = DDXLibrary.DDX.Registry.RegStringRead("", "soid", "")

            ' A missing value returns False before any code is generated.
            If srl = "" Then Return False
            If soi = "" Then Return False

        Catch ex As Exception
            Return False
        End Try

        Try
            ' The comparison is case-sensitive, and Hex yields uppercase digits, so a stored
            ' serial with lowercase letters never matches.
            If GenerateRegCode(LCase(soi), LCase(DDXLibrary.DDX.Common.MD5(SecretFree))) = srl Then
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            Return False
        End Try
    End Function

    Public Function isREGISTEREDFull() As Boolean
        Dim srl As String
        Dim soi As String

        Try
            srl = Replace(DDXLibrary.DDX.Registry.RegStringRead("", "sreg", ""), "-", "", 1, -1)
            soi = DDXLibrary.DDX.Registry.RegStringRead("", "soid", "")

            If srl = "" Then Return False
            If soi = "" Then Return False

        Catch ex As Exception
            Return False
        End Try

        Try
            ' This is the same check as the free tier, but keyed on SecretPro instead of
            ' SecretFree.
            If GenerateRegCode(LCase(soi), LCase(DDXLibrary.DDX.Common.MD5(SecretPro))) = srl Then
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            Return False
        End Try
    End Function

    Function SecretFree()
        SecretFree = "jalnemex5fxsc7wb32raxdcvYh="
    End Function

    Function SecretPro()
        SecretPro = "8ujkwxcsc7wb32raxdcvYh="
    End Function

    Public Function GenerateRegCode(ByVal UserName As String, ByVal Password As String) As String
        Dim lngNamePos As Long
        Dim lngPwdLen As Long
        Dim strHexCode As String
        Dim strWorking As String
        Dim strOutput As String
        Dim intCount As Long

        ' Names shorter than five characters get a fixed message, which can never equal a hex
        ' serial.
        If Len(UserName) < 5 Then
            Return "INVALID EMAIL" ' minimum 3 user + 1 for @ + 1 for dot
        End If

        lngPwdLen = 1
        strOutput = ""
        strWorking = ""

        UserName = UCase(UserName)
        Password = UCase(Password)

        ' Every name becomes exactly 12 characters, either cut down or padded with X, so the
        ' output is always 24 hex digits.
        If Len(UserName) > 12 Then
            UserName = Left(UserName, 12)    ' Use maximum 12 characters
        Else
            Select Case Len(UserName)    ' Pad out to 12 characters
                Case 5
                    UserName = UserName & "XXXXXXX"
                Case 6
                    UserName = UserName & "XXXXXX"
                Case 7
                    UserName = UserName & "XXXXX"
                Case 8
                    UserName = UserName & "XXXX"
                Case 9
                    UserName = UserName & "XXX"
                Case 10
                    UserName = UserName & "XX"
                Case 11
                    UserName = UserName & "X"
                Case 12
                    UserName = UserName & ""
            End Select
        End If

        ' Convert to Hex stream
        For lngNamePos = 1 To Len(UserName)
            ' Each name character is XORed with the current password character and written as two
            ' hex digits, e.g. "A" (65) Xor "B" (66) = 3, giving "03".
            strHexCode = Hex((Asc(Mid(UserName, lngNamePos, 1)) Xor Asc(Mid(Password, lngPwdLen, 1))))
            If Len(strHexCode) < 2 Then strHexCode = "0" & strHexCode
            strOutput = strOutput & strHexCode
            lngPwdLen = lngPwdLen + 1
            ' The password index wraps to its start, so a short password repeats across all 12
            ' name characters.
            If lngPwdLen > Len(Password) Then lngPwdLen = 1
        Next

        intCount = 0
        ' Reverse order and interleave
        While Not Len(strWorking) = Len(strOutput)
            intCount = intCount + 1
            ' Each two-digit pair is swapped, so "03" becomes "30". The loop ends when the lengths
            ' match, which the even output length guarantees.
            strWorking = strWorking & Mid(strOutput, intCount * 2, 1) & Mid(strOutput, intCount * 2 - 1, 1)
        End While

        Return strWorking
    End Function
    
End Module
