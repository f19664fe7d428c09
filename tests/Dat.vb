Imports System.IO
Imports System.Reflection

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Writes .dat files of 16-byte records and drives the forms the way the program does.
''' </summary>
Module Dat
    Function Header(ByVal year As Integer, ByVal month As Byte, ByVal day As Byte, ByVal hour As Byte, ByVal minute As Byte, ByVal second As Byte) As Byte()
        Dim r(15) As Byte
        r(0) = 73 : r(1) = 78 : r(2) = 70
        r(10) = year - 2000 : r(11) = month : r(12) = day : r(13) = hour : r(14) = minute : r(15) = second
        Return r
    End Function

    ''' <summary>
    ''' A data record: time within the second, channel, flags (bit 7 format, bit 4 type, low nibble
    ''' length), ID and up to eight data bytes.
    ''' </summary>
    Function Data(ByVal msecond As Integer, ByVal ch As Byte, ByVal flags As Byte, ByVal id As UInteger, ByVal ParamArray bytes() As Byte) As Byte()
        Dim r(15) As Byte
        r(0) = msecond Mod 256 : r(1) = msecond \ 256 : r(2) = ch : r(3) = flags
        BitConverter.GetBytes(id).CopyTo(r, 4)
        bytes.CopyTo(r, 8)
        Return r
    End Function

    Function NewFolder() As String
        Dim path As String = IO.Path.Combine(IO.Path.GetTempPath(), IO.Path.GetRandomFileName())
        Directory.CreateDirectory(path)
        Return path
    End Function

    Function WriteDat(ByVal path As String, ByVal records As IEnumerable(Of Byte())) As String
        File.WriteAllBytes(path, records.SelectMany(Function(r) r).ToArray())
        Return path
    End Function

    ''' <summary>
    ''' Sets frmImport up as btnImport_Click does, then runs its Timer1_Tick, which converts the
    ''' files into target.
    ''' </summary>
    Function Export(ByVal fType As String, ByVal back As Boolean, ByVal target As String, ByVal ParamArray files() As String) As frmImport
        Dim f As New frmImport
        f.fType = fType
        f.back = back
        f.sFileName = target
        For Each name As String In files
            f.gImportTotalLen += New FileInfo(name).Length / 16
            f.ImportFileName(f.ImportFileNum) = name
            f.ImportFileNum += 1
        Next
        gMsgTotalLen = 0
        CallPrivate(f, "Timer1_Tick", Nothing, EventArgs.Empty)
        Return f
    End Function

    Function CallPrivate(ByVal target As Object, ByVal name As String, ByVal ParamArray args() As Object) As Object
        Return target.GetType().GetMethod(name, BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(target, args)
    End Function

    Function PrivateControl(ByVal target As Object, ByVal name As String) As Object
        Return target.GetType().GetProperty(name, BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(target)
    End Function
End Module
