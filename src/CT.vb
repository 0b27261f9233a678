''' <summary>
''' Keeps one shared reference each to a main form and a preview form, so any code can reach those
''' instances through the class without passing them around.
''' </summary>
Public Class CT

    Public Shared Property frmMain() As frmMain
        Get
            Return m_frmMain
        End Get
        Set(ByVal value As frmMain)
            m_frmMain = Value
        End Set
    End Property
    ''' <summary>
    ''' Shared fields start as Nothing, so each getter returns Nothing until its setter has been
    ''' called.
    ''' </summary>
    Private Shared m_frmMain As frmMain

    Public Shared Property frmPreview() As frmPreview
        Get
            Return m_frmPreview
        End Get
        Set(ByVal value As frmPreview)
            m_frmPreview = Value
        End Set
    End Property
    Private Shared m_frmPreview As frmPreview

End Class
