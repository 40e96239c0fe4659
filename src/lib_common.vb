Imports System.Runtime.InteropServices
Imports System.Text
Imports Microsoft.VisualBasic
Imports System.Drawing
Imports System.IO
Imports System.Data
Imports System.Collections
Imports System.Security
Imports System.Security.Cryptography

''' <summary>
''' Gathers shared helpers: INI file access through the Win32 profile functions, small conversions
''' and array initialisers, bitmap loading, mail header encoding and CRAM-MD5 responses, recursive
''' file listing, and a key check. The INI helpers address values with composite keys of the form
''' section.key.type, where type is int, str or bool. read_ini_int and read_ini_str wrap
''' read_ini_file for a single key, and write_ini_file takes the same keys in a Hashtable. The
''' module holds no fields, so its functions can be called in any order.
''' </summary>
Module lib_common

    '-------------------------------------------------------------------------------------------
    '   KeyがAppNameセクションに含まれるデータを読み込む関数で必要
    '   Key                         : キー名
    '-------------------------------------------------------------------------------------------
    <DllImport("KERNEL32.DLL", EntryPoint:="GetPrivateProfileString", charset:=System.Runtime.InteropServices.CharSet.Auto)> Public Function GetPrivateProfileString(ByVal lpAppName As String, ByVal lpKeyName As String, ByVal lpDefault As String, ByVal lpReturnedString As StringBuilder, ByVal nSize As Integer, ByVal lpFileName As String) As Integer
    End Function
    '-------------------------------------------------------------------------------------------
    '   KeyがAppNameセクションに含まれるデータを書く関数で必要

    '   Key                         : キー名
    '-------------------------------------------------------------------------------------------
    <DllImport("KERNEL32.DLL", entrypoint:="WritePrivateProfileString")> Public Function WritePrivateProfileString(ByVal lpAppName As String, ByVal lpKeyName As String, ByVal lpString As String, ByVal lpFileName As String) As Integer
    End Function
    '-------------------------------------------------------------------------------------------
    '   INIファイルから整数データのKeyの値を読み込む関数で必要、
    '   Keyが未定義の場合はnDefault

    '   Key                         : キー名

    '-------------------------------------------------------------------------------------------
    <DllImport("KERNEL32.DLL", EntryPoint:="GetPrivateProfileInt", charset:=System.Runtime.InteropServices.CharSet.Auto)> Public Function GetPrivateProfileInt(ByVal lpAppName As String, ByVal lpKeyName As String, ByVal nDefault As Int32, ByVal lpFileName As String) As Int32
    End Function

    ''' <summary>
    ''' Maps True to 1 and False to 0, the same 1/0 form that write_ini_file stores for bool values.
    ''' </summary>
    Public Function bool2int(ByVal flag As Boolean) As Integer
        Dim ret As Integer = 0
        If (flag) Then ret = 1
        Return ret
    End Function

    ''' <summary>
    ''' Any nonzero value gives True and zero gives False, matching how read_ini_file turns a
    ''' profile integer into a bool.
    ''' </summary>
    Public Function int2bool(ByVal v As Integer) As Boolean
        Dim ret As Boolean = False
        If (v) Then ret = True
        Return ret
    End Function

    ''' <summary>
    ''' Returns an array of sum slots, each Nothing; sum 0 gives an empty array because the upper
    ''' bound becomes -1.
    ''' </summary>
    Public Function init_bmp(ByVal sum As Integer) As Bitmap()
        Dim bm(sum - 1) As Bitmap
        For i As Integer = 0 To sum - 1
            bm(i) = Nothing
        Next
        Return bm
    End Function
    ''' <summary>
    ''' Works like init_bmp, but each slot holds an empty string rather than Nothing, so callers can
    ''' concatenate or compare without null checks.
    ''' </summary>
    Public Function init_str(ByVal sum As Integer) As String()
        Dim str(sum - 1) As String
        For i As Integer = 0 To sum - 1
            str(i) = ""
        Next
        Return str
    End Function
    Public Function read_bmp(ByVal fname As String) As Bitmap
        Dim ret As Bitmap
        ' The stream is opened before the Try, so a missing or locked file throws straight to the
        ' caller; once the stream is open, Finally closes it even if decoding fails.
        Dim fs As New system.IO.FileStream(fname, IO.FileMode.Open, IO.FileAccess.Read)
        ' A copy keeps the bitmap usable after the stream is closed.
        Try
            Using src As Image = Bitmap.FromStream(fs)
                ret = New Bitmap(src)
            End Using
        Finally
            fs.Close()
        End Try
        Return ret
    End Function

    ''' <summary>
    ''' Writes each Hashtable entry whose key splits on dots into at least three parts, ignoring any
    ''' parts beyond the third. Returns True if any key had that shape, even if its write then
    ''' failed, because exceptions for each entry are swallowed. A null or empty table returns
    ''' False.
    ''' </summary>
    Public Function write_ini_file(ByVal fname As String, ByVal ht As Hashtable) As Boolean

        Dim ret As Boolean = False
        Dim r As Integer
        Dim sp As String
        Dim key As String

        If (ht Is Nothing) Then Return ret
        ' Valueの書き込みに必要
        If (ht.Count > 0) Then

            ' 指定されたセクションの書き込み
            For Each key In ht.Keys
                sp = "."
                Dim flist() As String = Split(key, sp)
                If (flist.Length >= 3) Then
                    ret = True
                    Dim AppName As String = flist(0)
                    Dim KeyName As String = flist(1)
                    Dim value_type As String = flist(2)
                    Try
                        Dim val
                        ' Bool entries are stored as 1 or 0 so that read_ini_file can read them
                        ' back through GetPrivateProfileInt; other types are passed in their
                        ' string form.
                        If (value_type = "bool") Then
                            If (ht(key)) Then
                                val = 1
                            Else
                                val = 0
                            End If
                        Else
                            val = ht(key)
                        End If
                        ' For example, key "Mail.Port.int" with value 25 writes Port=25 under
                        ' section [Mail] of fname.
                        r = WritePrivateProfileString(AppName, KeyName, val, fname)
                    Catch ex As Exception

                    End Try
                End If
            Next key
        End If
        Return (ret)
    End Function
    ''' <summary>
    ''' Reads one int value. If the file is missing, or str has no type part, the result is 0,
    ''' because a missing table entry converts to 0.
    ''' </summary>
    Public Function read_ini_int(ByVal fname As String, ByVal str As String) As Integer
        Dim ht As New Collections.Hashtable
        Dim kList() As String
        Dim ret As Integer

        ReDim kList(0)
        kList(0) = str
        If (Not read_ini_file(fname, kList, ht)) Then Return (0)
        ret = ht(str)
        Return (ret)
    End Function
    ''' <summary>
    ''' Same as read_ini_int but for strings. A missing file gives "", while a key without three
    ''' parts leaves no entry, so the lookup yields Nothing.
    ''' </summary>
    Public Function read_ini_str(ByVal fname As String, ByVal str As String) As String
        Dim ht As New Collections.Hashtable
        Dim kList() As String
        Dim ret As String

        ReDim kList(0)
        kList(0) = str
        If (Not read_ini_file(fname, kList, ht)) Then Return ("")
        ret = ht(str)
        Return ret
    End Function

    ''' <summary>
    ''' Fills ht with one value per composite key. An entry already in ht for that key serves as the
    ''' default when the file lacks it, and is then overwritten with the value read. Returns False
    ''' only for a null or empty key list or a missing file; keys with fewer than three parts or an
    ''' unknown type are skipped.
    ''' </summary>
    Public Function read_ini_file(ByVal fname As String, _
                              ByVal key() As String, _
                              ByRef ht As Hashtable) As Boolean
        Dim r As Integer
        Dim vbuf As StringBuilder
        Dim sp As String
        Dim AppName As String

        Dim KeyName As String
        Dim value_type As String
        Dim value As Object
        Dim flist() As String

        If (key Is Nothing) Then Return False
        If (key.Length <= 0) Then Return False
        If (ht Is Nothing) Then ht = New Hashtable

        If Not File.Exists(fname) Then
            Return (False)
        End If

        vbuf = New StringBuilder()
        ' Strings are read into this 256-character buffer, so longer values come back truncated.
        vbuf.Capacity = 256

        For i As Integer = 0 To key.Length - 1
            sp = "."
            flist = Split(key(i), sp)
            If (flist.Length >= 3) Then

                AppName = flist(0)
                KeyName = flist(1)
                value_type = flist(2)
                value = Nothing

                If (value_type = "int") Then
                    Dim v As Integer = 0
                    ' For example, ht holding 8080 for "Net.Port.int" makes 8080 the default when
                    ' section [Net] has no Port key.
                    If (ht.Contains(key(i))) Then v = ht(key(i))
                    value = GetPrivateProfileInt(AppName, KeyName, v, fname)
                ElseIf (value_type = "str") Then
                    Dim v As String = ""
                    If (ht.Contains(key(i))) Then v = ht(key(i))
                    r = GetPrivateProfileString(AppName, KeyName, v, vbuf, vbuf.Capacity, fname)
                    value = vbuf.ToString()
                ElseIf (value_type = "bool") Then
                    Dim v As Integer = 0
                    If (ht.Contains(key(i))) Then
                        ' Bool defaults are passed to Win32 as 1 or 0, and the integer read back
                        ' becomes True for any nonzero value.
                        If (ht(key(i))) Then
                            v = 1
                        End If
                    End If
                    value = GetPrivateProfileInt(AppName, KeyName, v, fname)
                    If (CInt(value) <> 0) Then
                        value = True
                    Else
                        value = False
                    End If
                End If

                ' value stays Nothing only for an unrecognised type, so such keys never reach ht.
                If (Not (value Is Nothing)) Then

                    If (ht.ContainsKey(key(i))) Then
                        ht(key(i)) = value
                    Else
                        ht.Add(key(i), value)
                    End If
                End If

            End If
        Next i
        Return (True)
    End Function

    ''' <summary>
    ''' Builds an RFC 2047 encoded word: the text's bytes in enc are Base64 encoded and wrapped with
    ''' the encoding's BodyName, giving for example "=?utf-8?B?...?=" for UTF-8.
    ''' </summary>
    Public Function EncodeMailHeader(ByVal str As String, ByVal enc As Encoding) As String
        Dim x As String = System.Convert.ToBase64String(enc.GetBytes(str))
        x = String.Format("=?{0}?B?{1}?=", enc.BodyName, x)
        Return x
    End Function
    ''' <summary>
    ''' Answers a CRAM-MD5 challenge: the Base64 challenge is decoded and hashed with HMAC-MD5 keyed
    ''' by the ASCII password, then "user hexdigest" is Base64 encoded. Any failure, such as a
    ''' malformed challenge, returns "".
    ''' </summary>
    Public Function AuthenticateCRAM_MD5(ByVal challenge As String, ByVal user As String, ByVal pass As String) As String
        Dim hmacMd5 As New System.Security.Cryptography.HMACMD5(System.Text.Encoding.ASCII.GetBytes(pass))

        Dim response As String = ""
        Try

            Dim challenge_bytes() As Byte = System.Convert.FromBase64String(challenge)
            Dim hash As Byte() = hmacMd5.ComputeHash(challenge_bytes)

            Dim digest_hex As String = ""
            For Each b As Byte In hash
                ' Each byte becomes two lowercase hex digits, giving the 32-character digest the
                ' mechanism expects.
                digest_hex = digest_hex + b.ToString("x02")
            Next

            response = System.Convert.ToBase64String(System.Text.Encoding.ASCII.GetBytes(String.Format("{0} {1}", user, digest_hex)))
        Catch ex As Exception

        End Try
        Return response
    End Function
    ''' <summary>
    ''' Lists files in path that match pattern, sorted by name. With flag set, results from each
    ''' subdirectory are appended after them in directory order, and each group is sorted on its
    ''' own. Returns Nothing if path does not exist or nothing matches anywhere.
    ''' </summary>
    Public Function get_fname_from_path(ByVal path As String, ByVal pattern As String, ByVal flag As Boolean) As String()
        If Not Directory.Exists(path) Then Return (Nothing)
        Dim fname As String
        Dim files() As String
        Dim cnt As Integer = 0
        Dim max As Integer = 10000
        ' The array starts with room for 10001 names and grows by 1000 whenever cnt reaches max.
        ReDim files(max)

        For Each fname In System.IO.Directory.GetFiles(path, pattern)
            If (cnt >= max) Then
                max = max + 1000
                ReDim Preserve files(max)
            End If
            files(cnt) = fname
            cnt = cnt + 1
        Next
        If (cnt > 0) Then
            ' Trims the array to the real count, so 3 files give an upper bound of 2; with no
            ' files the result is Nothing, which lets the recursive step detect an empty
            ' directory.
            ReDim Preserve files(cnt - 1)
            Array.Sort(files)
        Else
            files = Nothing
        End If
        If (flag) Then
            ' recursive mode
            Dim sub_dir As String
            Dim sub_files() As String
            Dim st As Integer
            For Each sub_dir In System.IO.Directory.GetDirectories(path)
                sub_files = get_fname_from_path(sub_dir, pattern, flag)

                If (Not sub_files Is Nothing) Then
                    If (sub_files.Length > 0) Then
                        If (files Is Nothing) Then
                            st = 0
                        Else
                            st = files.Length
                        End If
                        ' st is the current length, so the array grows to st + sub_files.Length
                        ' elements and the new names are copied in starting at index st.
                        ReDim Preserve files(st - 1 + sub_files.Length)
                        Array.Copy(sub_files, 0, files, st, sub_files.Length)
                    End If
                End If
            Next
        End If
        Return files
    End Function

    ''' <summary>
    ''' Checks a 12-character key with dashes ignored. The first two groups of four digits are
    ''' summed minus 2500. That sum and the second group are each MD5 hashed with a salt text, and
    ''' the first two hex digits of each hash, uppercased, must equal the third group. Non-numeric
    ''' digit groups make CInt throw.
    ''' </summary>
    Public Function check_key(ByVal key As String) As Boolean

        key = key.Replace("-", "")
        If (key.Length <> 12) Then
            Return (False)
        End If
        Dim tmp As String = key.Substring(4, 4)
        ' For example, "1234-5678-ABCD" gives num = 1234 + 5678 - 2500 = 4412.
        Dim num As Integer = CInt(key.Substring(0, 4)) + CInt((tmp.ToString())) - 2500
        Dim str As String = num.ToString()

        Dim code As String = key.Substring(8, 4)


        Dim md5 As MD5CryptoServiceProvider = New MD5CryptoServiceProvider()
        Dim data As Byte() = Encoding.[ASCII].GetBytes(str + "KEY_SALT_1")
        Dim result As Byte() = md5.ComputeHash(data)
        str = BitConverter.ToString(result).ToLower().Replace("-", "")


        data = Encoding.[ASCII].GetBytes(tmp + "KEY_SALT_2")
        result = md5.ComputeHash(data)
        tmp = BitConverter.ToString(result).ToLower().Replace("-", "")

        Dim code_str As String = ""
        code_str = (str.Substring(0, 2) + tmp.Substring(0, 2)).ToUpper()

        If (code = code_str) Then Return (True)
        Return (False)
    End Function

End Module
