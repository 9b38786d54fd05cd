''' <summary>
''' Holds a lazily created shared default instance of the form and, when its timer ticks, sets
''' CommTimeoutFlag so other code can see that a communication wait ran out.
''' </summary>
Public Class FrmComm

    Private Shared m_vb6FormDefInstance As FrmComm
    Private Shared m_InitializingDefInstance As Boolean

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Public Shared Property DefInstance() As FrmComm
        Get
            ' A closed and disposed form cannot be shown again, so a fresh one replaces it.
            If m_vb6FormDefInstance Is Nothing OrElse m_vb6FormDefInstance.IsDisposed Then
                m_InitializingDefInstance = True
                m_vb6FormDefInstance = New FrmComm()
                m_InitializingDefInstance = False
            End If
            DefInstance = m_vb6FormDefInstance
        End Get
        Set(ByVal Value As FrmComm)
            m_vb6FormDefInstance = Value
        End Set
    End Property

    Private Sub TmrCommTimeout_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TmrCommTimeout.Tick
        'Time limit has expired without message received
        CommTimeoutFlag = True
    End Sub

End Class
