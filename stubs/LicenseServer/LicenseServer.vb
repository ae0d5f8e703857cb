' Stand-in for the activation and trial licence server, for runs and tests on this machine only.
' It listens on 127.0.0.1:1100 and answers one message a connection, as frmActivation.SendMessage
' expects. Like any licence server stand-in it always refuses and makes no key: a trial request
' gets "Expired|<runs so far>|<run limit>", an activation request gets "Refused".
Imports System.Collections.Generic
Imports System.Net
Imports System.Net.Sockets
Imports System.Text

Module LicenseServer

    Const INTTRIALRUNLIMIT As Integer = 30
    Private ReadOnly DicTrialRuns As New Dictionary(Of String, Integer)

    Sub Main()
        Dim Listener As New TcpListener(IPAddress.Loopback, 1100)
        Listener.Start()
        Console.WriteLine("Licence server stand-in listening on 127.0.0.1:1100")
        Do
            Using Client As TcpClient = Listener.AcceptTcpClient()
                Dim Stream As NetworkStream = Client.GetStream()
                Dim Buffer(4095) As Byte
                Dim IntRead As Integer = Stream.Read(Buffer, 0, Buffer.Length)
                Dim Reply As Byte() = Encoding.ASCII.GetBytes(Answer(Encoding.ASCII.GetString(Buffer, 0, IntRead)))
                Stream.Write(Reply, 0, Reply.Length)
            End Using
        Loop
    End Sub

    'Trial: application|Trial|machine|user|authcode|name|firm|email
    'Activation: application|Activation|machine|user|name|authcode|serial and CR LF
    Function Answer(ByVal StrMessage As String) As String
        Dim StrFields As String() = StrMessage.Split("|"c)
        If StrFields.Length = 8 AndAlso StrFields(1) = "Trial" Then
            Dim StrInstallation As String = StrFields(2) & "|" & StrFields(3) & "|" & StrFields(4)
            Dim IntRuns As Integer = 0
            DicTrialRuns.TryGetValue(StrInstallation, IntRuns)
            DicTrialRuns(StrInstallation) = IntRuns + 1
            Return "Expired|" & IntRuns & "|" & INTTRIALRUNLIMIT
        End If
        Return "Refused"
    End Function

End Module
