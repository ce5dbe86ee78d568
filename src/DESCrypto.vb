Imports System.Security.Cryptography
Imports System.Text
Imports System.IO

Public Module DESCrypto
    'TripleDES file encryption and decryption
    Public Sub DESCryptor128bit(key As String, sFullFilePath As String, soutput As String, isdecrypt As Boolean)
        Dim ascii As New ASCIIEncoding
        Dim fin As FileStream, fout As FileStream = Nothing
        ' Holds the 24 bytes that make up a 192-bit TripleDES key; a key longer than 24 characters
        ' makes GetBytes below throw.
        Dim keyBytes(23) As Byte
        Dim IV As Byte() = New Byte(7) {&H41, &H6E, &H44, &H1A, &H45, &HB2, &HC8, &HDB}
        Dim des As New TripleDESCryptoServiceProvider

        ' If the input file is missing, the method returns without creating output or raising an
        ' error.
        If File.Exists(sFullFilePath) Then
            ascii.GetBytes(key, 0, key.Length, keyBytes, 0)
            fin = New FileStream(sFullFilePath, FileMode.Open, FileAccess.Read)
            Try
                ' The output file keeps the input's file name inside the soutput folder;
                ' OpenOrCreate reuses an existing file, which PerformOnFile then truncates.
                fout = New FileStream(Path.Combine(soutput, Path.GetFileName(sFullFilePath)), FileMode.OpenOrCreate, FileAccess.Write)
                If isdecrypt Then
                    PerformOnFile(fin, fout, des.CreateDecryptor(keyBytes, IV))
                Else
                    PerformOnFile(fin, fout, des.CreateEncryptor(keyBytes, IV))
                End If
            Finally
                fin.Close()
                ' fout is still Nothing if opening the output file threw.
                fout?.Close()
                des.Clear()
            End Try
        End If
    End Sub

    'common function on file 
    Private Sub PerformOnFile(fin As Stream, fout As Stream, transformer As ICryptoTransform)
        Dim ibuf(4096) As Byte
        Dim pos As Long = 0
        Dim count As Integer
        Dim DES As New TripleDESCryptoServiceProvider()
        ' OpenOrCreate keeps any old content, so without truncation a shorter result would leave
        ' stale trailing bytes.
        fout.SetLength(0)
        Dim cs As New CryptoStream(fout, transformer, CryptoStreamMode.Write)

        Do While pos < fin.Length
            count = fin.Read(ibuf, 0, 4096)
            cs.Write(ibuf, 0, count)
            ' Dividing and multiplying by BlockSize (64) cancel out, so pos advances by count,
            ' e.g. 0 to 4096 after a full read.
            pos = CLng((pos + count) / DES.BlockSize * DES.BlockSize)
        Loop
        ' Closing the CryptoStream writes the final padded block and closes fout.
        cs.Close()
        fin.Close()
    End Sub

End Module
