' Stand-in for DataDynamics ActiveReports, a report engine that is not rebuilt: it loads a layout
' and renders nothing.
Namespace DataDynamics.ActiveReports

    Public Class ActiveReport
        Private mobjLayout As New Xml.XmlDocument

        ''' <summary>Loads the layout XML from the resource name, found through type in its assembly.</summary>
        Public Sub LoadLayout(ByVal type As Type, ByVal name As String)
            Dim objStream As IO.Stream = type.Assembly.GetManifestResourceStream(type, name)
            If objStream Is Nothing Then
                Throw New IO.FileNotFoundException("No layout resource " & name, name)
            End If
            Using objStream
                mobjLayout.Load(objStream)
            End Using
        End Sub
    End Class

End Namespace
