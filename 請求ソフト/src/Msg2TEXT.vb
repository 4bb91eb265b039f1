' Collects messages in memory and, at the end, writes them to a timestamped Shift-JIS file under
' ..\log\ before opening it in Notepad. The constructor creates the file at once, Set_MSG adds
' lines, and End_MSG writes and closes it.
Imports System.Text
Imports System.IO

Public Class Msg2TEXT
    Private prvLOGFile As String
    Private prvMessage As New StringBuilder
    Private Writer As StreamWriter
    Private Encode As Encoding
    Public Property LOGFile() As String
        Get
            Return prvLOGFile
        End Get
        Set(ByVal iVal As String)
            prvLOGFile = iVal
        End Set
    End Property
    Public Property Message() As String
        Get
            Return prvMessage.ToString
        End Get
        Set(ByVal iVal As String)
            ' Assigning appends the value plus CRLF instead of replacing it, while reading returns
            ' all accumulated text.
            prvMessage.Append(iVal + vbCrLf)
        End Set
    End Property

    Public Sub New()
        LOGFile = String.Concat("..\log\Msg", Now.ToString("yyyyMMddHHmmss"), ".log")
        If Directory.Exists("..\log\") = False Then
            Directory.CreateDirectory("..\log\")
        End If
        Encode = Encoding.GetEncoding("Shift-JIS")
        Writer = New StreamWriter(LOGFile, False, Encode)
    End Sub
    Public Sub Set_MSG(ByVal iMsg As String)
        Message = iMsg
    End Sub
    Public Sub End_MSG()
        Writer.Write(Message)
        Writer.Close()
        ' Shows the log in Notepad; call only once, since the writer is closed above.
        Process.Start("notepad.exe", """" & LOGFile & """")
    End Sub
End Class
