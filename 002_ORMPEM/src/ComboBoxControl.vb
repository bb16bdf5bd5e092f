''' <summary>
''' Pairs a file path with a display name. ToString returns the name, so a combo box shows the name
''' while FullPath keeps the path passed in as id.
''' </summary>
Public Class ComboBoxControl

    Private filePath As String = ""
    Private fileName As String = ""


    Public Sub New(id As String, name As String)
        Me.filePath = id
        Me.fileName = name
    End Sub

    Public ReadOnly Property FullPath As String
        Get
            Return filePath
        End Get
    End Property

    Public ReadOnly Property Name As String
        Get
            Return fileName
        End Get
    End Property

    Public Overrides Function ToString() As String
        Return fileName
    End Function

End Class
