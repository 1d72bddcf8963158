' Loads the option checkboxes and the three export naming schemes from an INI-style settings file
' when the form opens, and writes the current control values back when it closes, so the Load and
' Closed handlers mirror each other key for key.
Namespace acs
Partial Public Class frmOptions

    Private Sub frmOptions_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim settings As IniFile
        ' The file path is the executable path plus ".settings", built the same way in both
        ' handlers so reads and writes hit one file.
        settings = New IniFile(Application.ExecutablePath & ".settings")

        ' Only a stored value of exactly 1 checks a box, so 2 leaves it unchecked; missing keys
        ' default to on here and to off for the last two.
        chkRememberWindow.Checked = (settings.GetInteger("Settings", "RememberWindow", 1) = 1)
        chkAskBeforeClosing.Checked = (settings.GetInteger("Settings", "AskBeforeClosing", 1) = 1)
        chkIncludeParentFolder.Checked = (settings.GetInteger("Settings", "IncludeParentFolder", 0) = 1)
        chkMinimizeToTray.Checked = (settings.GetInteger("Settings", "MinimizeToTray", 0) = 1)

        txtImages.Text = settings.GetString("Settings", "ImageExportScheme", "<A> - <B>")
        txtTracks.Text = settings.GetString("Settings", "TracksExportScheme", "<A> - <B>")
        txtXML.Text = settings.GetString("Settings", "XMLExportScheme", "<A> - <B>")
    End Sub

    ''' <summary>
    ''' Settings persist whenever the form closes, with no separate save step in this class.
    ''' </summary>
    Private Sub frmOptions_Closed(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Closed
        Dim settings As IniFile
        settings = New IniFile(Application.ExecutablePath & ".settings")

        ' Checked states become 1 or 0, matching the "= 1" test used when loading.
        settings.WriteInteger("Settings", "RememberWindow", IIf(chkRememberWindow.Checked = True, 1, 0))
        settings.WriteInteger("Settings", "AskBeforeClosing", IIf(chkAskBeforeClosing.Checked = True, 1, 0))
        settings.WriteInteger("Settings", "IncludeParentFolder", IIf(chkIncludeParentFolder.Checked = True, 1, 0))
        settings.WriteInteger("Settings", "MinimizeToTray", IIf(chkMinimizeToTray.Checked = True, 1, 0))

        settings.WriteString("Settings", "ImageExportScheme", txtImages.Text)
        settings.WriteString("Settings", "TracksExportScheme", txtTracks.Text)
        settings.WriteString("Settings", "XMLExportScheme", txtXML.Text)
    End Sub
End Class
End Namespace
