Partial Class Camset
    Inherits System.Windows.Forms.Form

    Friend WithEvents IRLowlightSettingsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AlarmToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PrivacyToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CaptionsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ThermalToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SonySetToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents DefaultLoaderToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SerialNumberToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BrushedMotorParametersToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ReMapPelcoAuxiliaryToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DiagnosticsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ShowBootMessageToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RunSelfDiagnosisToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CommunicationsTestingToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DataMonitorToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MotorTestToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RotationalAnalyserToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MICStatisticsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AdvancedSetupsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Privacy3CalibrationToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Privacy4CalibrationToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SendCustomCommandToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BootSetupMenuExplorerToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EEPROMCopierToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HelpToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UniversalCamsetHelpToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents AboutContactToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CheckForUpdatesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuStrip As System.Windows.Forms.MenuStrip
    Friend WithEvents SiteText As System.Windows.Forms.TextBox
    Friend WithEvents SiteLabel As System.Windows.Forms.Label
End Class
