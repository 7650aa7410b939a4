Option Strict Off
Option Explicit On

''' <summary>
''' Sends a file to the LAN module over FTP (anonymous, port 21 of strServer) and reports each step
''' through Update: 0 connecting, 1 sending, 10 written, 11 failed, 12 over.
''' </summary>
Friend Class FTPmod
    Public strServer As String = ""
    Public fileClient As String = ""

    Public Event Update(ByRef e As UpdateEventArgs)

    ''' <summary>
    ''' Raises Update synchronously, so each handler finishes before the upload moves on to its next
    ''' step.
    ''' </summary>
    Private Sub Stato(ByVal Valore As Byte)
        Dim e As New UpdateEventArgs(Valore)
        RaiseEvent Update(e)
    End Sub

    Public Sub UploadProcedure()
        Dim Richiesta As System.Net.FtpWebRequest
        Dim Dati() As Byte

        Try
            Stato(0)
            ' The whole file is read first, so a missing or locked file jumps to the catch right
            ' after step 0 and step 1 is never reported.
            Dati = System.IO.File.ReadAllBytes(fileClient)
            Richiesta = CType(System.Net.WebRequest.Create("ftp://" & strServer & "/" & System.IO.Path.GetFileName(fileClient)), System.Net.FtpWebRequest)
            Richiesta.Method = System.Net.WebRequestMethods.Ftp.UploadFile
            Richiesta.Credentials = New System.Net.NetworkCredential("anonymous", "")
            Richiesta.UsePassive = True
            Richiesta.ContentLength = Dati.Length
            Stato(1)
            Using Flusso As System.IO.Stream = Richiesta.GetRequestStream()
                Flusso.Write(Dati, 0, Dati.Length)
            End Using
            ' Getting the server's reply completes the transfer, so step 10 follows only when
            ' nothing above threw.
            Using Risposta As System.Net.FtpWebResponse = CType(Richiesta.GetResponse(), System.Net.FtpWebResponse)
            End Using
            Stato(10)
        Catch ex As Exception
            Stato(11)
        End Try
        ' Step 12 is reported on both paths, after either 10 or 11.
        Stato(12)
    End Sub
End Class
