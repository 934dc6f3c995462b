''' <summary>
''' Converts values to and from ASCII fields inside the command buffer command.Data, with n acting
''' as the read/write cursor. Each Fill function builds a text field in text and passes it to
''' BuildString, which writes the character codes at n. Most fields start with a one-character
''' prefix ("8", "S" or "2"), followed by hex digits or raw characters. Each Get function reads from
''' n, skips the prefix where there is one, and leaves the decoded value in cmd, text, DataByte or
''' flag. Because return_s is a Structure passed ByVal, callers must keep each returned copy so the
''' advanced n carries into the next call.
''' </summary>
Public Class FormatCom_c
    Public Structure return_s
        Dim n As Integer '// current position
        ''' <summary>
        ''' Holds the value that GetCMD decodes from four hex characters.
        ''' </summary>
        Dim cmd As UInt32
        ''' <summary>
        ''' Set by FillByte, GetByte and GetBool.
        ''' </summary>
        Dim DataByte As Byte
        Dim text As String
        ''' <summary>
        ''' BuildString sets this to 32 as the text limit, while GetGeneric overwrites it with a
        ''' field's digit-count prefix.
        ''' </summary>
        Dim length As Integer
        ''' <summary>
        ''' GetBool8 and FillBool8 index elements 0 through 7, so this array must be allocated with
        ''' at least eight entries first.
        ''' </summary>
        Dim flag() As Byte
        Dim command As COMPortConfig_c.BinaryCMD_s
    End Structure
    Public Function FillIPAdr(ByVal textin As String, ByVal inval As return_s) As return_s
        Dim Substr() As String = textin.Split(".")
        Dim tmp As Integer
        Dim rval As return_s = inval
        Try
            rval.text = "8"
            tmp = Math.Min(Val(Substr(0)), 255) : rval.text = rval.text & tmp.ToString("X2")
            tmp = Math.Min(Val(Substr(1)), 255) : rval.text = rval.text & tmp.ToString("X2")
            tmp = Math.Min(Val(Substr(2)), 255) : rval.text = rval.text & tmp.ToString("X2")
            tmp = Math.Min(Val(Substr(3)), 255) : rval.text = rval.text & tmp.ToString("X2")
        Catch ex As Exception
            '// default
            rval.text = "8"
            tmp = 255 : rval.text = rval.text & tmp.ToString("X2")
            tmp = 255 : rval.text = rval.text & tmp.ToString("X2")
            tmp = 255 : rval.text = rval.text & tmp.ToString("X2")
            tmp = 255 : rval.text = rval.text & tmp.ToString("X2")
        End Try
        rval = BuildString(rval)
        Return rval
    End Function
    ''' <summary>
    ''' Writes "S", the text and a NUL terminator, so "abc" takes five bytes. If the result is over
    ''' 32 characters, BuildString writes nothing and n stays put.
    ''' </summary>
    Public Function FillString(ByVal textin As String, ByVal inval As return_s) As return_s
        Dim rval As return_s = inval
        Dim tmp As Integer
        rval.text = "S"
        rval.text = rval.text & textin
        rval.text = rval.text & Chr(0)
        rval = BuildString(rval)
        Return rval
    End Function
    ''' <summary>
    ''' Writes four uppercase hex digits with no prefix. For example, 4660 becomes "1234", which is
    ''' the form GetCMD reads back.
    ''' </summary>
    Public Function FillCMD(ByVal command As Integer, ByVal inval As return_s) As return_s
        Dim rval As return_s = inval
        rval.text = command.ToString("X4")
        rval = BuildString(rval)
        Return rval
    End Function
    Public Function GetCMD(ByVal pos As return_s) As return_s
        Dim rval As return_s = pos
        Dim tmp As String = ""

        tmp = "&H"
        ' Unlike the other readers, this one skips no prefix byte.
        tmp = tmp & Chr(pos.command.Data(rval.n)) : rval.n += 1
        tmp = tmp & Chr(pos.command.Data(rval.n)) : rval.n += 1
        tmp = tmp & Chr(pos.command.Data(rval.n)) : rval.n += 1
        tmp = tmp & Chr(pos.command.Data(rval.n)) : rval.n += 1

        rval.cmd = Val(tmp)
        Return rval
    End Function
    ''' <summary>
    ''' Skips the "S" prefix, then collects characters until a NUL or at most 33 bytes.
    ''' </summary>
    Public Function GetStr(ByVal pos As return_s) As return_s
        Dim rval As return_s = pos
        Dim tmp As String = ""
        Dim i As Integer

        rval.text = ""
        rval.n += 1
        For i = rval.n To rval.n + 32
            If (pos.command.Data(i) = 0) Then Exit For
            rval.text = rval.text & Chr(pos.command.Data(i))
        Next
        ' After the loop, i points at the terminator, so n ends one byte past it.
        rval.n = i
        rval.n += 1
        Return rval
    End Function
    ''' <summary>
    ''' Inverse of FillIPAdr: it reads four hex-digit pairs after the prefix and joins their decimal
    ''' values with dots. n advances by 9 in total.
    ''' </summary>
    Public Function GetIP(ByVal pos As return_s) As return_s
        Dim rval As return_s = pos
        Dim tmp As String = ""

        rval.n += 1
        '// no increment
        tmp = "&H"
        tmp = tmp & Chr(pos.command.Data(rval.n))
        tmp = tmp & Chr(pos.command.Data(rval.n + 1))
        '// pre increment
        rval.text = Val(tmp).ToString & "."
        rval.n += 2
        '// no increment
        tmp = "&H"
        tmp = tmp & Chr(pos.command.Data(rval.n))
        tmp = tmp & Chr(pos.command.Data(rval.n + 1))
        '// pre increment
        rval.text = rval.text & Val(tmp).ToString & "."
        rval.n += 2
        '// no increment
        tmp = "&H"
        tmp = tmp & Chr(pos.command.Data(rval.n))
        tmp = tmp & Chr(pos.command.Data(rval.n + 1))
        '// pre increment
        rval.text = rval.text & Val(tmp).ToString & "."
        rval.n += 2
        '// no increment
        tmp = "&H"
        tmp = tmp & Chr(pos.command.Data(rval.n))
        tmp = tmp & Chr(pos.command.Data(rval.n + 1))

        '// pre increment
        rval.text = rval.text & Val(tmp).ToString
        rval.n += 2

        Return rval
    End Function
    ''' <summary>
    ''' Skips one field without decoding it. An "S" field is skipped past its NUL terminator.
    ''' Otherwise the prefix digit is the count of following characters, so a "2" field moves n by 3
    ''' and an "8" field by 9.
    ''' </summary>
    Public Function GetGeneric(ByVal pos As return_s) As return_s
        Dim rval As return_s = pos
        Dim tmp As String = ""
        Dim i As Integer

        If (pos.command.Data(rval.n) = Asc("S")) Then
            rval.n += 1
            For i = rval.n To rval.n + 32
                If (pos.command.Data(i) = 0) Then Exit For
            Next
            rval.n = i + 1
            Return rval
        End If
        rval.length = Val(Chr(pos.command.Data(rval.n)))
        rval.n += rval.length + 1
        Return rval
    End Function
    ''' <summary>
    ''' Skips the prefix and parses two hex digits into DataByte, so n advances by 3.
    ''' </summary>
    Public Function GetByte(ByVal pos As return_s) As return_s
        Dim rval As return_s = pos
        Dim tmp As String = ""
        tmp = "&H"
        rval.n += 1 '// incr before
        tmp = tmp & Chr(pos.command.Data(rval.n)) : rval.n += 1
        tmp = tmp & Chr(pos.command.Data(rval.n)) : rval.n += 1
        rval.DataByte = Val(tmp)
        Return rval
    End Function
    ''' <summary>
    ''' Reads eight characters after the prefix. Codes 49 to 59 are stored as the code minus 48, and
    ''' anything else, including "0" and "x", is stored as 0.
    ''' </summary>
    Public Function GetBool8(ByVal pos As return_s) As return_s
        Dim rval As return_s = pos
        Dim tmp As String = ""
        Dim x As Integer
        rval.n += 1 '// incr before
        For x = 0 To 7
            If (pos.command.Data(rval.n) >= 49) And (pos.command.Data(rval.n) <= 59) Then
                rval.flag(x) = pos.command.Data(rval.n) - 48
            Else
                rval.flag(x) = 0
            End If
            rval.n += 1
        Next
        Return rval
    End Function
    ''' <summary>
    ''' Same decoding as GetByte; the matching FillBool writes "01" or "00".
    ''' </summary>
    Public Function GetBool(ByVal pos As return_s) As return_s
        Dim rval As return_s = pos
        Dim tmp As String = ""

        rval.n += 1 '// incr before
        tmp = "&H"
        tmp = tmp & Chr(pos.command.Data(rval.n)) : rval.n += 1
        tmp = tmp & Chr(pos.command.Data(rval.n)) : rval.n += 1
        rval.DataByte = Val(tmp)
        Return rval
    End Function
    Public Function FillByte(ByVal databyte As Integer, ByVal inval As return_s) As return_s
        Dim rval As return_s = inval
        ' Zero and negative inputs are stored as 0.
        If (databyte > 0) Then rval.DataByte = databyte Else rval.DataByte = 0
        rval.text = "2"
        rval.text = rval.text & rval.DataByte.ToString("X2")
        rval = BuildString(rval)
        Return rval
    End Function
    Public Function FillBool(ByVal flag As Boolean, ByVal inval As return_s) As return_s
        Dim rval As return_s = inval
        rval.text = "2"
        If (flag = True) Then rval.text = rval.text & "01" Else rval.text = rval.text & "00"
        rval = BuildString(rval)
        Return rval
    End Function
    ''' <summary>
    ''' Writes "8" and one character per flag: the digit for values 0 to 9, "1" for 255 and "x" for
    ''' anything else.
    ''' </summary>
    Public Function FillBool8(ByVal inval As return_s) As return_s
        Dim rval As return_s = inval
        Dim x As Integer
        rval.text = "8"
        For x = 0 To 7
            If (inval.flag(x) <= 9) And (inval.flag(x) >= 0) Then
                rval.text = rval.text & Chr(Asc("0") + inval.flag(x))
            ElseIf inval.flag(x) = 255 Then
                rval.text = rval.text & "1"
            Else
                rval.text = rval.text & "x"
            End If
        Next
        rval = BuildString(rval)
        Return rval
    End Function
    Public Function BuildString(ByVal inval As return_s) As return_s
        Dim i As Integer = 0
        Dim rval As return_s = inval

        rval.length = 32
        '// end of line
        i = inval.n

        ' Text over 32 characters is not written at all, and n is left unchanged.
        If (rval.text.Length <= rval.length) Then

            For Each c As Char In rval.text
                ' Each character is stored as its Asc code at the cursor, which then moves
                ' forward.
                rval.command.Data(rval.n) = Asc(c) : rval.n += 1
            Next
        Else

        End If
        Return rval
    End Function
    Public Function FilluInt(ByVal int As Integer, ByVal inval As return_s) As return_s
        Dim i As Integer = 0
        Dim rval As return_s = inval

        ' This copies the text already held in inval rather than anything built here, and only
        ' when that text is under 32 characters.
        If (rval.text.Length < 32) Then

            For Each c As Char In rval.text
                rval.command.Data(rval.n) = Asc(c) : rval.n += 1
            Next
        Else

        End If
        Return rval
    End Function

End Class
