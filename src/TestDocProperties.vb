' Holds test-wide options, namely right-to-left layout, alternate text processing, current test
' version and serial number, and writes or reads them in a TestOptions XML element together with
' the workspace's default fonts.
Imports System.Xml.XPath

Public Class TestDocProperties

#Region "Public Properties"
        Public Property IsRightToLeft As Boolean
        Public Property AlternateTextProcessing As Integer
        Public Property CurrentTestVersion As Integer = 1
        Public Property SerialNumber As String = String.Empty

        Public Property MyDefaultFonts As New DefaultFonts

#End Region


#Region "Xmnl Writer"
        Friend Function WriteProperties(myWriter As System.Xml.XmlWriter, extended As Boolean) As System.Xml.XmlWriter
            If myWriter Is Nothing Then Return Nothing

            myWriter.WriteStartElement("TestOptions")
            myWriter = XmlUtilities.WriteProperties(myWriter, Me, String.Empty)
            myWriter = RadFormWorkspace.AppSettings.MyDefaultFonts.WriteProperties(myWriter)
            myWriter.WriteEndElement()

            Return myWriter
        End Function

        ''' <summary>
        ''' Reads only when the global document version is 5; otherwise nothing changes. After
        ''' reading, the copied settings go to both the workspace and the globals, the test version
        ''' is applied, and the default fonts are read from the same iterator.
        ''' </summary>
        Friend Function ReadProperties(ByVal myIterator As XPathNodeIterator, extended As Boolean) As Boolean
            If MyGlobalVariables.DocumentVersion = 5 Then

                XmlUtilities.ReadProperties(myIterator, Me, "TestOptions")
                RadFormWorkspace.AppSettings.RtlLayout = Me.IsRightToLeft
                MyGlobalVariables.IsRightToLeft = Me.IsRightToLeft
                RadFormWorkspace.AppSettings.AlternateTextProcessing = Me.AlternateTextProcessing
                MyGlobalVariables.AlternateTextProcessing = Me.AlternateTextProcessing
                RadFormWorkspace.ApplyTestVersionAfterFileOpen(Me.CurrentTestVersion)

                RadFormWorkspace.AppSettings.MyDefaultFonts.ReadProperties(myIterator)
            End If

            Return True
        End Function

#End Region

End Class
