Partial Class BallBin

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
            'The timers are not in components, so they are released here with the control
            tmrRefresh.Dispose()
            tmrSound.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Friend WithEvents tmrRefresh As System.Timers.Timer
    Private WithEvents tmrSound As System.Timers.Timer

    'Required by the Windows Form Designer
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.tmrRefresh = New System.Timers.Timer
        Me.tmrSound = New System.Timers.Timer
        CType(Me.tmrRefresh, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tmrSound, System.ComponentModel.ISupportInitialize).BeginInit()
        '
        'tmrRefresh
        '
        Me.tmrRefresh.Interval = 60
        Me.tmrRefresh.SynchronizingObject = Me
        '
        'tmrSound
        '
        Me.tmrSound.Interval = 500
        Me.tmrSound.SynchronizingObject = Me
        '
        'BallBin
        '
        Me.Size = New System.Drawing.Size(100, 100)
        CType(Me.tmrRefresh, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tmrSound, System.ComponentModel.ISupportInitialize).EndInit()

    End Sub

End Class
