''' <summary>
''' The gateway row of `settings`. URL and InURL are templates: &lt;username&gt;, &lt;password&gt;,
''' &lt;mobileno&gt;, &lt;message&gt; (send) and &lt;username&gt;, &lt;password&gt;, &lt;lastcount&gt; (incoming).
''' </summary>
Public Class frmSettings
    Inherits frmRowSettings

    Public Sub New()
        MyBase.New("Gateway Settings", "settings", "URL", "UserName", "Password", "ResponseAnswer", "?ThruInternet", "MobileFormat",
                   "InURL", "InUserName", "InPassword", "?InThruInternet", "InDelay")
    End Sub

    Protected Overrides Sub Saved()
        LoadSettings()
    End Sub
End Class
