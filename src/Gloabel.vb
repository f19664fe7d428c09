''' <summary>
''' Holds shared capture state: a language code, timestamp and message record structures, a large
''' fixed record array with its total length and start/end indexes, and file-split settings; GetTime
''' formats a timestamp.
''' </summary>
Module Gloabel
    Public GUI As String = "zh"

    Public Structure CSTAMP
        Public mYear As UShort
        Public mMonth As Byte
        Public mDay As Byte
        Public mHour As Byte
        Public mMinute As Byte
        Public mSecond As Byte
        Public mMsecond As UShort
    End Structure

    Public Structure CMSG
        Public mTimeStamp As CSTAMP
        Public ch As Byte
        Public len As Byte
        Public fType As Byte
        Public fFormat As Byte
        Public id As UInt32
        Public data As Byte()
    End Structure
    ''' <summary>
    ''' An upper bound of 10000000 gives 10,000,001 elements, allocated up front.
    ''' </summary>
    Public gMsg(10000000) As CMSG
    Public gMsgTotalLen As Long
    Public gMsgStartIndex, gMsgEndIndex As Long
    Public gFileSingle As Boolean = True
    Public gFileMax As Integer = 0

    Public Function GetTime(ByVal _V As CSTAMP) As String


        ' Here / is floating division, so mMsecond 1234 gives "123.4" and 5 gives "000.5". Month,
        ' day and time fields pad to two digits.
        GetTime = _V.mYear.ToString() & "-" & _V.mMonth.ToString("00") & "-" & _V.mDay.ToString("00") & " " _
           & _V.mHour.ToString("00") & ":" & _V.mMinute.ToString("00") & ":" & _V.mSecond.ToString("00") & " " _
           & (_V.mMsecond / 10).ToString("000.0")
    End Function

End Module
