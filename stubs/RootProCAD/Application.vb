' Stand-in for the CAD host's add-in API: the host application and the drawings open in it. A
' drawing is the content of the file that it was read from, and is saved as that content.
Imports System.IO

Public Class Application

    Public ReadOnly Property Documents() As New Documents()

End Class

Public Class Documents

    Friend ReadOnly Items As New List(Of Document)

    ' Reads the file into a drawing that stays open in the host. An empty file holds no drawing.
    Public Function Open(ByVal fileName As String) As Document
        Dim data As Byte() = File.ReadAllBytes(fileName)
        If data.Length = 0 Then
            Return Nothing
        End If
        Dim document As New Document(Me, fileName, data)
        Items.Add(document)
        Return document
    End Function

End Class

Public Class Document

    Private ReadOnly owner As Documents
    Private ReadOnly fileName As String
    Private ReadOnly data As Byte()

    Friend Sub New(ByVal owner As Documents, ByVal fileName As String, ByVal data As Byte())
        Me.owner = owner
        Me.fileName = fileName
        Me.data = data
    End Sub

    Public Sub SaveAs(ByVal fileName As String)
        File.WriteAllBytes(fileName, data)
    End Sub

    Public Sub Close()
        owner.Items.Remove(Me)
    End Sub

    Public Overrides Function ToString() As String
        Return fileName
    End Function

End Class
