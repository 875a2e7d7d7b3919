Partial Public Class Camset

    ''' <summary>
    ''' The motor test page, for code that reaches it as Camset.MotorTestMain. Inside Camset this
    ''' name stands for the same default instance that MotorTestMain gives everywhere else.
    ''' </summary>
    Public ReadOnly Property MotorTestMain() As Global.Universal_Camset.MotorTestMain
        Get
            Return My.Forms.MotorTestMain
        End Get
    End Property

    ''' <summary>
    ''' Receiver 2 of IncomingDataFor (BootSetupReceive) is the boot setup menu explorer under its
    ''' older name, so its bytes go to the same Setup_Menu_Explorer as receiver 3.
    ''' </summary>
    Private ReadOnly Property BootSetup() As Setup_Menu_Explorer
        Get
            Return My.Forms.Setup_Menu_Explorer
        End Get
    End Property

End Class
