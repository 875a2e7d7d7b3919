Imports System.Reflection

Public NotInheritable Class SplashScreen

    Private Sub SplashScreen_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        ' Replaces the designer placeholder text with the running assembly's four-part version
        ' number.
        m_ctlVersion.Text = String.Format("Version: {0}", System.Reflection.Assembly.GetExecutingAssembly().GetName().Version.ToString())
    End Sub

End Class
