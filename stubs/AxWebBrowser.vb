' Stand-in for Internet Explorer's WebBrowser ActiveX control (AxSHDocVw.AxWebBrowser), which
' can't be had without COM and Internet Explorer. It is no browser: it shows the picture at the
' address it is navigated to, and "about:blank" clears it.
Public Class AxWebBrowser
    Inherits System.Windows.Forms.PictureBox

    Private m_LocationURL As String = ""

    ' The control's saved ActiveX state, read from the form's resources; nothing uses it here.
    Public Property OcxState As System.Windows.Forms.AxHost.State

    Public ReadOnly Property LocationURL() As String
        Get
            Return m_LocationURL
        End Get
    End Property

    Public Sub Navigate(ByVal URL As String)
        m_LocationURL = URL
        If URL = "about:blank" Then
            Image = Nothing
        Else
            ' As a browser shows an error page, a picture that can't be had shows ErrorImage.
            Try
                Load(URL)
            Catch
                Image = ErrorImage
            End Try
        End If
    End Sub

End Class
