Partial Class BingoBallBin
    Inherits System.Windows.Forms.Control

    'Control overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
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
        CType(Me.tmrRefresh, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tmrSound, System.ComponentModel.ISupportInitialize).EndInit()

    End Sub
    Friend WithEvents tmrRefresh As System.Timers.Timer
    Friend WithEvents tmrSound As System.Timers.Timer

End Class
