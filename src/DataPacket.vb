''' <summary>
''' Turns a trimmed input line into a command and its argument text: "/name rest" gives Command
''' "name", while a line without the slash becomes Command "chat" with the whole line as arguments.
''' The indexer splits that text on spaces into at most count parts.
''' </summary>
Public Class DataPacket
    Public ReadOnly Property Command As String
    Private _other As String

    Default Public ReadOnly Property Arguments(ByVal count As Integer) As String()
        Get
            ' The count caps the parts, so "bob hi there" with count 2 gives {"bob", "hi there"};
            ' empty argument text yields one empty string.
            Return _other.Split(New Char() {" "c}, count)
        End Get
    End Property

    Public Sub New(ByVal data As String)
        If data Is Nothing Then
            Throw New ArgumentNullException("data")
        End If
        ' Whitespace-only input is rejected the same way as Nothing.
        If data.Trim().Equals("") Then
            Throw New ArgumentNullException("data")
        End If
        data = data.Trim
        If data.StartsWith("/") Then
            Dim spacePos As Integer = data.IndexOf(" ")
            If spacePos = -1 Then
                _Command = data.Substring(1)
                _other = ""
            Else
                ' For "/msg bob hi", spacePos is 4, giving Command "msg" and argument text "bob
                ' hi".
                _Command = data.Substring(1, spacePos - 1)
                _other = data.Substring(spacePos + 1)
            End If
        Else
            _Command = "chat"
            _other = data
        End If
    End Sub
End Class
