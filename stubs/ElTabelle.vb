' Stand-in for GrapeCity's ElTabelle grid, which no registry serves: only what Form1 calls.
Namespace GrapeCity.Win.ElTabelle

    ''' <summary>The grid control; Form1 holds one, hidden, with its template.</summary>
    Public Class MultiRowSheet
        Inherits Control
        Implements System.ComponentModel.ISupportInitialize

        Public Property Data As TemplateData

        Public Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
        End Sub
    End Class

    ''' <summary>A sheet template, kept as the bytes of its resource file.</summary>
    Public Class TemplateData
        Private mbytData() As Byte

        Public Sub New(ByVal stream As IO.Stream)
            Dim objData As New IO.MemoryStream
            stream.CopyTo(objData)
            mbytData = objData.ToArray
        End Sub
    End Class

End Namespace
