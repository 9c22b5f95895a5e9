Imports System.IO

''' <summary>
''' Folders beside the program. Each ends in a separator, so a file name is simply appended.
''' </summary>
Public Class Constants
    Public Shared ReadOnly DIR_RESPONDS As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Responds") & Path.DirectorySeparatorChar
    ' Created on first use, since cached copies of remote images are written here.
    Public Shared ReadOnly DIR_TEMP As String = Directory.CreateDirectory(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Temp")).FullName & Path.DirectorySeparatorChar
End Class
