Imports System.Net
Imports System.Xml.XPath
Imports System.Text

Public Class Cache
    Private ConnErr As String
    Private _ErrorCode As Integer
    Private ServerURL As String
    Private Web As New WebClient
    Private Auth As NetworkCredential
    Public ReadOnly Property ConnectionError As String
        Get
            Return ConnErr
        End Get
    End Property
    Public ReadOnly Property ErrorCode As Integer
        Get
            Return _ErrorCode
        End Get
    End Property
    ''' <summary>
    ''' Returns True whenever the status page downloads, whatever its contents. A WebException
    ''' returns False with ConnErr set. Any other exception also returns False with ConnErr set to
    ''' its message.
    ''' </summary>
    Public Function CanConnectAsynch() As Boolean

        ' Cleared first so that an earlier failure is not reported after a later success.
        ConnErr = Nothing
        Try
            Dim StatusPage As Byte() = Web.DownloadData(New Uri(ServerURL))
            Dim isBusy As Boolean = False
            Dim pageContents As String = Encoding.ASCII.GetString(StatusPage)
            If UCase(pageContents).Contains("<BACKUP>INPROGRESS</BACKUP>") Then
                isBusy = True
            Else
                isBusy = False
            End If
            Return True
        Catch e As WebException
            ConnErr = e.Message.ToString
            ' The refused response is read for its code and closed, so that its connection is freed.
            If TypeOf e.Response Is HttpWebResponse Then
                _ErrorCode = CType(e.Response, HttpWebResponse).StatusCode
                e.Response.Close()
            End If
            If e.Message.Contains("(401)") Then ConnErr = "Invalid Username or Password"
            If e.Message.Contains("(404)") Then ConnErr = "Invalid URL"
            Return False
        Catch ex As Exception
            ConnErr = ex.Message
            Return False
        End Try

    End Function
    ''' <summary>
    ''' The main window's check of the status page, the same check as CanConnectAsynch.
    ''' </summary>
    Public Function CanConnect() As Boolean
        Return CanConnectAsynch()
    End Function
    ''' <summary>
    ''' Signs in to the Edge web server at url for the library. Its login page answers with the
    ''' session id that the Edge pages take as pid, kept in PublicParms.edgeToken.
    ''' </summary>
    Public Function EdgeConnect(url As String, uid As String, pwd As String, library As String) As Boolean
        ConnErr = Nothing
        Try
            Web.Credentials = New NetworkCredential(uid, pwd)
            Helpers.PublicParms.edgeToken = Web.DownloadString(String.Format("{0}/U0/login.php?lib={1}", url, library)).Trim
            Return True
        Catch e As WebException
            ConnErr = e.Message
            Return False
        End Try
    End Function
    ''' <summary>
    ''' The main window passes its flags as the last argument; this class does not use them.
    ''' </summary>
    Public Sub New(url As String, uid As String, pwd As String, debug As Boolean)
        Me.New(url, uid, pwd)
    End Sub
    Public Sub New(uid As String, pwd As String, edge As Boolean, debug As Boolean)
        Me.New(Nothing, uid, pwd)
    End Sub
    Public Sub New(url As String, uid As String, pwd As String)
        Try
            ServerURL = url
            Auth = New NetworkCredential(uid, pwd)
            Web.Credentials = Auth
        Catch ex As Exception
            Helpers.ShowEx(ex, False, Nothing)
        End Try
    End Sub
End Class
