' Makes sure a hidden manifest file sits beside the executable before the UI starts, then shows
' the wizard form and runs the message loop. On first run it writes the embedded manifest, hides
' it, starts a new instance of the program and ends the current one, so only the restarted process
' opens the wizard. The remaining helpers fetch images over HTTP, clean text read from XML nodes,
' count XPath matches, load embedded XML resources and tidy file names and paths.
Namespace acs
Module Main

    ''' <summary>
    ''' Windows Forms needs a single-threaded apartment on the UI thread, which this attribute sets.
    ''' </summary>
    <STAThread()> _
    Sub Main()
        ' Load Windows XP Styles
        ' - Copy default.manifest to appname.manifest
        ' - Mark the new appname.manifest as hidden
        ' - Start again
        If Not FileExists(Application.ExecutablePath & ".manifest") Then
            ' XPStyles are always a good idea!
            Dim objManifest As Xml.XmlDocument
            ' The resource name includes the root namespace, and the resource must exist under
            ' exactly this name.
            objManifest = GetEmbeddedXML("acs.default.manifest")
            objManifest.Save(Application.ExecutablePath & ".manifest")
            System.IO.File.SetAttributes(Application.ExecutablePath & ".manifest", IO.FileAttributes.Hidden)
            ' The manifest is read only when a process starts, so a fresh process is launched and
            ' End stops this one at once.
            Process.Start(Application.ExecutablePath)
            End
        End If
        Dim frmWiz As frmWizard
        frmWiz = New frmWizard
        frmWiz.Show()
        ' This loop is not tied to the wizard form, so closing that form does not end it by
        ' itself.
        Application.Run()
    End Sub

#Region "Helper-Funktionen"
    Function LoadImageFromWeb(ByVal strURL As String, ByVal intTimeout As Integer) As Image
        Dim img As Image = Nothing

        Dim objRequest As Net.WebRequest
        Dim objResp As Net.WebResponse
        objRequest = Net.WebRequest.Create(strURL)
        With objRequest
            .Method = "GET"
            .Timeout = intTimeout
        End With
        ' A timeout or a failed request throws here, and nothing below catches it, so the caller
        ' gets the exception.
        objResp = objRequest.GetResponse
        ' The image needs its stream for as long as it lives, so it reads a copy that stays open.
        Dim objData As New IO.MemoryStream
        Try
            objResp.GetResponseStream.CopyTo(objData)
        Finally
            objResp.Close()
        End Try
        ' CopyTo leaves the position at the end, so it is rewound before the image decodes it.
        objData.Position = 0
        img = Image.FromStream(objData)
        ' A 1x1 image counts as no image, so the caller gets Nothing as it would for a missing
        ' picture.
        If img.Size.Width = 1 And img.Size.Height = 1 Then
            Return Nothing
        Else
            Return img
        End If

    End Function

    Public Function GetDetailText(ByVal strText As String) As String
        Dim strReturn As String
        strReturn = strText.Trim
        ' One pass halves each run of spaces, so the loop repeats: four spaces become two, then
        ' one.
        Do While InStr(strReturn, "  ") <> 0
            strReturn = strReturn.Replace("  ", " ")
        Loop
        ' Replace is case-sensitive, so each tag spelling is listed separately, and a form such as
        ' "<Br>" stays as it is.
        strReturn = strReturn.Replace("&uuml;", "ü")
        strReturn = strReturn.Replace("&ouml;", "ö")
        strReturn = strReturn.Replace("&auml;", "ä")
        strReturn = strReturn.Replace("&#252;", "ü")
        strReturn = strReturn.Replace("&#246;", "ö")
        strReturn = strReturn.Replace("&#228;", "ä")
        strReturn = strReturn.Replace("&#223;", "ß")
        strReturn = strReturn.Replace("&#220;", "Ü")
        strReturn = strReturn.Replace("<i>", "")
        strReturn = strReturn.Replace("<I>", "")
        strReturn = strReturn.Replace("</i>", "")
        strReturn = strReturn.Replace("</I>", "")
        ' Both <p> and <br> become a blank line, that is, two line breaks.
        strReturn = strReturn.Replace("<p>", vbCrLf & vbCrLf)
        strReturn = strReturn.Replace("<P>", vbCrLf & vbCrLf)
        strReturn = strReturn.Replace("<br>", vbCrLf & vbCrLf)
        strReturn = strReturn.Replace("<BR>", vbCrLf & vbCrLf)
        Return strReturn
    End Function

    Public Function GetDetailText(ByVal objXMLNode As Xml.XmlNode, ByVal strXPath As String) As String
        Dim objDetailNode As Xml.XmlNode
        Dim strDetailText As String

        ' Only the first match is used, and when there is no match the result is an empty string.
        objDetailNode = objXMLNode.SelectSingleNode(strXPath)
        If objDetailNode Is Nothing Then
            Return ""
        End If
        strDetailText = objDetailNode.InnerText.Trim
        strDetailText = GetDetailText(strDetailText)
        Return strDetailText
    End Function

    ''' <summary>
    ''' The count comes back as text: three matches give "3", and no matches give "" rather than
    ''' "0".
    ''' </summary>
    Public Function GetNodeCount(ByVal objXMLNode As Xml.XmlNode, ByVal strXPath As String) As String
        Dim objNodeList As Xml.XmlNodeList

        objNodeList = objXMLNode.SelectNodes(strXPath)
        If objNodeList Is Nothing Then
            Return ""
        End If
        If objNodeList.Count = 0 Then
            Return ""
        Else
            Return objNodeList.Count
        End If
    End Function

    Public Function GetEmbeddedXML(ByVal strName As String) As Xml.XmlDocument
        Dim objAssembly As Reflection.Assembly
        Dim objStream As System.IO.Stream
        Dim objToRead As Byte()
        Dim objEncoder As System.Text.ASCIIEncoding
        Dim strContent As String
        Dim objDoc As Xml.XmlDocument

        objAssembly = Reflection.Assembly.GetExecutingAssembly
        objEncoder = New System.Text.ASCIIEncoding

        objStream = objAssembly.GetManifestResourceStream(strName)
        ReDim objToRead(objStream.Length - 1)
        objStream.Read(objToRead, 0, objStream.Length)
        objStream.Close()
        ' ASCII decoding turns each byte above 127 into "?", so the resource is read as plain
        ' 7-bit text.
        strContent = objEncoder.GetString(objToRead)
        objDoc = New Xml.XmlDocument
        objDoc.LoadXml(strContent)
        Return objDoc
    End Function

    Function FileExists(ByVal strFilename As String) As Boolean
        Return System.IO.File.Exists(strFilename)
    End Function

    Function GetLastFolderName(ByVal strPath As String) As String
        Dim strTemp As String
        Try
            ' InStrRev gives 0 when there is no backslash, so the whole string comes back:
            ' "C:\a\b" gives "b", "name" gives "name", and "C:\a\" gives "".
            strTemp = Mid$(strPath, InStrRev(strPath, "\") + 1)
            Return strTemp
        Catch ex As Exception
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' Each of these eight characters becomes an underscore, so "a:b?c" gives "a_b_c".
    ''' </summary>
    Function RemoveIllegalChars(ByVal strFilename As String) As String
        Dim strTemp As String
        strTemp = strFilename
        strTemp = strTemp.Replace("/", "_")
        strTemp = strTemp.Replace("\", "_")
        strTemp = strTemp.Replace(":", "_")
        strTemp = strTemp.Replace("*", "_")
        strTemp = strTemp.Replace("?", "_")
        strTemp = strTemp.Replace("<", "_")
        strTemp = strTemp.Replace(">", "_")
        strTemp = strTemp.Replace("|", "_")
        Return strTemp
    End Function

    Function FixPath(ByVal strPath As String) As String
        ' Adds the folder separator only when it is missing: on Windows "C:\x" gives "C:\x\", and an
        ' empty path gives "\".
        FixPath = strPath & IIf(Right(strPath, 1) = IO.Path.DirectorySeparatorChar, "", IO.Path.DirectorySeparatorChar)
    End Function
#End Region

End Module

End Namespace
