Imports System.Net

''' <summary>
''' Version/licence check of the program: the protection server at My.Settings.URLProteccion is
''' asked whether this build's version may run.
''' </summary>
Module ModSeguridad

    ''' <summary>
    ''' True when the protection server can be reached, whatever it answers.
    ''' </summary>
    Public Function HayInternet() As Boolean
        Try
            Pedir_Version().GetResponse().Close()
            Return True
        Catch ex As WebException When ex.Response IsNot Nothing
            ex.Response.Close()
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' True only when the protection server accepts this build's version (HTTP 200); a refusal,
    ''' an error or no answer is False.
    ''' </summary>
    Public Function ProteccionXVersionHTTP() As Boolean
        Try
            Using respuesta As HttpWebResponse = CType(Pedir_Version().GetResponse(), HttpWebResponse)
                Return respuesta.StatusCode = HttpStatusCode.OK
            End Using
        Catch ex As Exception
            Return False
        End Try
    End Function

    Private Function Pedir_Version() As WebRequest
        Dim peticion As WebRequest = WebRequest.Create(My.Settings.URLProteccion & "?version=" & My.Application.Info.Version.ToString())
        peticion.Timeout = 5000
        Return peticion
    End Function

End Module
