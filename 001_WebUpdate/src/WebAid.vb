Imports System.Net
Imports System.IO

''' <summary>
''' Bietet verschiedene Funktionen zum Testen der Onlineverfügbarkeit und zum Bestimmen der Dateinamen und Dateigröße.
''' </summary>
Public Class WebAid


    ''' <summary>
    ''' Erstellt aus einer URL den Dateinamen
    ''' </summary>
    ''' <param name="url">Adresse der Datei</param>
    ''' <returns>String mit dem Dateinamen</returns>
    Public Shared Function FileNameFromURL(url As String) As String
        Return url.Split("/"c)(url.Split("/"c).GetUpperBound(0))
    End Function

    ''' <summary>
    ''' Erstellt aus einer URL die Dateierweiterung
    ''' </summary>
    ''' <param name="url">Adresse der Datei</param>
    ''' <returns>String mit der Dateierweiterung</returns>
    Public Shared Function FileExtFromURL(url As String) As String
        Dim s As String = url.Split("/"c)(url.Split("/"c).GetUpperBound(0))
        ' Takes the part after the last "." of that name, so "pkg.tar.gz" gives ".gz". A name
        ' without a dot comes back whole with a dot in front, so "setup" gives ".setup".
        Return "." & s.Split("."c)(s.Split("."c).GetUpperBound(0))
    End Function

    ''' <summary>
    ''' Prüft ob ein Webserver im Internet verfügbar ist
    ''' </summary>
    ''' <param name="sURL">Adresse des Servers die geprüft werden soll</param>
    ''' <returns>True wenn die Adresse verfügbar ist</returns>
    Public Shared Function IsWebAvailable(Optional sURL As String = "http://www.w3.org") As Boolean
        ' Any failure returns False, including HTTP error statuses, which GetResponse raises
        ' as WebException. A server that answers with 404 therefore counts as unavailable.
        Try
            ' A URL whose scheme does not produce an HttpWebRequest fails this conversion and
            ' also ends in False.
            Dim _request As HttpWebRequest = WebRequest.Create(sURL)
            _request.Proxy = WebRequest.GetSystemWebProxy
            _request.Proxy.Credentials = CredentialCache.DefaultCredentials
            Dim _response As WebResponse = _request.GetResponse()
            _response.Close()
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Prüft ob Internet verfügbar ist
    ''' </summary>
    ''' <returns>True wenn das Internet verfügbar ist</returns>
    Public Shared Function InternetAvailable() As Boolean
        ' IsAvailable only checks for a network connection. The ping then needs an ICMP reply
        ' within 500 ms, so a host that drops pings yields False.
        If My.Computer.Network.IsAvailable Then
            Try
                Return My.Computer.Network.Ping("www.w3.org", 500)
            Catch
                Return False
            End Try
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Liest den Inhalt einer Datei aus dem Internet und gibt ihn als String zurück.
    ''' </summary>
    ''' <param name="url">Adresse der Datei</param>
    ''' <returns>String mit dem Inhalt der Datei</returns>
    Public Shared Function ReadInternetFile(url As String) As String
        ' There is no error handling here, so network and HTTP errors reach the caller.
        Dim _request As WebRequest = WebRequest.Create(url)
        _request.Proxy = WebRequest.GetSystemWebProxy
        _request.Proxy.Credentials = CredentialCache.DefaultCredentials
        _request.Method = "GET"
        Using _response As WebResponse = _request.GetResponse()
            Dim _reader As New StreamReader(_response.GetResponseStream())
            Dim _erg As String = _reader.ReadToEnd()

            _reader.Close()
            _response.Close()

            Return _erg
        End Using
    End Function

    ''' <summary>
    ''' Bestimmt die Dateigröße einer Datei aus dem Internet.
    ''' </summary>
    ''' <param name="sURL">Adresse des Servers</param>
    ''' <returns>Dateigröße als Long</returns>
    Public Shared Function WebFileSize(sURL As String) As Long
        ' Stays -1 on any failure. ContentLength is also -1 when the server sends no length.
        Dim sz As Long = -1
        Try
            Dim _request As WebRequest = WebRequest.Create(sURL)
            _request.Proxy = WebRequest.GetSystemWebProxy
            _request.Proxy.Credentials = CredentialCache.DefaultCredentials
            _request.Method = "HEAD"
            Dim _response As WebResponse = _request.GetResponse()
            sz = _response.ContentLength
            _response.Close()
        Catch ex As Exception
        End Try
        Return sz
    End Function

    ''' <summary>
    ''' Wandelt eine Dateigröße in einen String mit Dateieinheit und Nachkommanstellen um.
    ''' </summary>
    ''' <param name="FileSize">Dateigröße als Integer</param>
    ''' <param name="Digits">Anzahl der Nachkommastellen</param>
    ''' <returns>Dateigröße als String mit Einheit und Nachkommastellen</returns>
    Public Shared Function FileSizeToString(FileSize As Integer, Digits As Integer) As String
        Dim FSize As Double = FileSize
        Dim _Erg As String
        ' Below 1,048,576 bytes the result is in kB, otherwise in MB. With Digits 1, 1536
        ' gives "1.5 kB" and 3,145,728 gives "3 MB". Math.Round accepts Digits only from 0 to
        ' 15. ToString uses the current culture, so the decimal separator may be a comma.
        If FSize < 1024 * 1024 Then
            FSize = Math.Round(FSize / 1024, Digits)
            _Erg = FSize.ToString + " kB"
        Else
            FSize = Math.Round(FSize / 1024 / 1024, Digits)
            _Erg = FSize.ToString + " MB"
        End If
        Return _Erg
    End Function
End Class
