Namespace MyRadiomatismeFinale
Public Class UTF8
    ''' <summary>
    ''' Convertit une chaine de caractère encodée en UTF8 en chaine standard
    ''' </summary>
    ''' <param name="strUTFString"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function Decode(ByVal strUTFString As String) As String
        Dim lngCnt As Integer, bteArray() As Byte, strRevString As String
        bteArray = StringToByteArray(strUTFString)
        Dim CharASC() As Char
        CharASC = System.Text.Encoding.UTF8.GetChars(bteArray)
        strRevString = Nothing
        For lngCnt = 0 To UBound(CharASC)
            strRevString = strRevString & CharASC(lngCnt)
        Next lngCnt
        Decode = strRevString
    End Function

    ''' <summary>
    ''' Convertit une chaine de caractère standard en chaine UTF8
    ''' </summary>
    ''' <param name="strString"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function Encode(ByVal strString) As String
        Dim lngCnt As Integer, bteArray() As Byte, strRevString As String
        strRevString = Nothing
        bteArray = System.Text.Encoding.UTF8.GetBytes(strString)
        For lngCnt = 0 To UBound(bteArray)
            strRevString = strRevString & Chr(bteArray(lngCnt))
        Next lngCnt
        Encode = strRevString
    End Function

    ''' <summary>
    ''' Determine si un phrase est encodée en UTF8
    ''' </summary>
    ''' <param name="Str"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function needDecode(ByVal Str As String) As Boolean
        If IsNothing(Str) Then
            Return False
        ElseIf Str.Length = 0 Then
            Return False
        ElseIf Str.Length = Decode(Str).Length Then
            Return False
        Else
            Return True
        End If
    End Function

    Private Shared Function StringToByteArray(ByVal strString As String) As Byte()
        Dim lngCnt As Integer, bteByte() As Byte
        ReDim bteByte(Len(strString) - 1)
        For lngCnt = 0 To UBound(bteByte)
            bteByte(lngCnt) = Asc(Mid$(strString, lngCnt + 1, 1))
        Next lngCnt
        StringToByteArray = bteByte
    End Function
End Class
End Namespace
