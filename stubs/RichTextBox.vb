' Stand-in for one member of Mono's Windows Forms: its RichTextBox.Find returns where the text is
' but, unlike the framework that the forms were written for, leaves it unselected, while the forms
' read and cut the text through the selection that Find makes. The forms' RichTextBox is this one,
' whose Find also selects what it found; every other member is Mono's.
Public Class RichTextBox
    Inherits System.Windows.Forms.RichTextBox

    Public Overloads Function Find(ByVal str As String) As Integer
        Return Find(str, RichTextBoxFinds.None)
    End Function

    Public Overloads Function Find(ByVal str As String, ByVal options As RichTextBoxFinds) As Integer
        Dim found As Integer = MyBase.Find(str, options)
        If found >= 0 Then [Select](found, str.Length)
        Return found
    End Function
End Class
