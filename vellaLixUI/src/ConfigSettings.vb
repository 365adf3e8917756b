Imports System.Configuration
Imports System.Xml

Public Class ConfigSettings
    ''' <summary>
    ''' Only shared members are used, so no instances are created.
    ''' </summary>
    Private Sub New()
    End Sub

    ' Read a value from the configuration file.
    Public Shared Function ReadSetting(ByVal key As String) As String
        ' Reads the appSettings section, not the userSettings section changed below; a missing key
        ' gives Nothing.
        Return ConfigurationManager.AppSettings(key)
    End Function

    ' Write a value to the configuration file.
    Public Shared Sub WriteSetting(ByVal name As String, ByVal value As String)
        ' load config document for current assembly
        Dim doc As XmlDocument = loadConfigDocument()

        ' retrieve the node for my My.Settings group in my app config
        Dim node As XmlNode = doc.SelectSingleNode("//userSettings")

        ' select the 'setting' element that has my group as parent and
        ' its name attribute is the value from above
        ' E.g.
        '           <userSettings>
        '              <MYNAMESPACE.My.MySettings>
        '                  <setting name="APP_CHECK_IF_RUNNING" serializeAs="String">
        '
        If IsNothing(node) Then
            Throw New InvalidOperationException("userSettings section not found in config file.")
        End If

        Try
            ' The XPath begins with //, so it matches a setting with this name anywhere in the
            ' document, not only under the userSettings node.
            Dim e As XmlElement = CType( _
               node.SelectSingleNode( _
               String.Format("//setting[@name='{0}']", name)), _
               XmlElement)

            ' An existing setting keeps its other attributes; only value is replaced.
            If Not (IsNothing(e)) Then
                ' element exists, so we're just going to update the value
                Dim v As XmlNode = e.SelectSingleNode("value")
                If IsNothing(v) Then v = e.AppendChild(doc.CreateElement("value"))
                v.InnerText = value
            Else
                ' element doesn't exist so we're going to add one
                '   E.g.
                '<setting name="Data_Source" serializeAs="String">	
                ' <value>(LocalDB)\v11.0</value>
                '   </setting>			
                e = CType(doc.CreateElement("setting"), XmlElement)
                e.SetAttribute("name", name)
                e.SetAttribute("serializeAs", "String")
                Dim valueNode As XmlNode = doc.CreateElement("value")
                valueNode.InnerText = value
                e.AppendChild(valueNode)
                node.SelectSingleNode("*").AppendChild(e)
            End If
            ' save it
            doc.Save(getConfigFilePath())
        Catch
            Throw
        End Try

    End Sub

    Public Shared Sub RemoveSetting(ByVal name As String)
        ' load config document for current assembly
        Dim doc As XmlDocument = loadConfigDocument()

        ' retrieve the node for my My.Settings group in my app config
        Dim node As XmlNode = doc.SelectSingleNode("//userSettings")
        Try
            If IsNothing(node) Then
                ' The catch below handles only NullReferenceException, so this exception reaches
                ' the caller unchanged.
                Throw New InvalidOperationException("userSettings section not found in config file.")
            End If

            ' remove the node we want
            Dim s As XmlNode = node.SelectSingleNode( _
               String.Format(".//setting[@name='{0}']", name))
            s.ParentNode.RemoveChild(s)

            ' save it
            doc.Save(getConfigFilePath())
        Catch e As NullReferenceException
            Throw New Exception(String.Format("The key {0} does not exist.", name), e)
        End Try
    End Sub

    Private Shared Function loadConfigDocument() As XmlDocument
        Dim doc As XmlDocument = Nothing
        Try
            doc = New XmlDocument()
            doc.Load(getConfigFilePath())
            Return doc
        Catch e As System.IO.FileNotFoundException
            ' Only a missing file is wrapped; malformed XML and other load errors propagate as
            ' thrown.
            Throw New Exception("No configuration file found.", e)

        End Try
    End Function

    ' Get a path to the configuration file, which has the same
    ' name as the executing assembly and the extension ".config".
    Private Shared Function getConfigFilePath() As String
        ' Uses the location of the assembly containing this class, so the file sits beside that
        ' assembly with ".config" appended.
        Return System.Reflection.Assembly.GetExecutingAssembly().Location + ".config"
    End Function

    Public Shared Sub SetNetworkSaveLocation()
        Dim oForm As New FolderBrowserDialog()

        With oForm
            .Description = "Please select or enter the Network location to store your Client documents..."
            'Begin shell dialog
            If .ShowDialog() = DialogResult.OK Then
                ' Cancelling leaves the stored path unchanged.
                My.MyApplication.LANNEVEL.RemoteDocumentPath = .SelectedPath
            End If
        End With


        oForm.Dispose()
    End Sub

End Class
