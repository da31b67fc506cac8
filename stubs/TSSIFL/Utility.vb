' Replacement for TSSIFL.Utility of the maker's TSSIFL library (not available): the ini file,
' process and picture helpers the program calls.
Imports System.IO

Namespace Utility
    Public NotInheritable Class TFile
        ''' <summary>The value of key in [section], or an empty string when either is absent.</summary>
        Public Shared Function ReadIni(ByVal file As String, ByVal section As String, ByVal key As String) As String
            Dim inSection As Boolean = False
            For Each line As String In IO.File.ReadAllLines(file)
                line = line.Trim
                If line.StartsWith("[") Then
                    inSection = String.Equals(line.Trim("["c, "]"c).Trim, section, StringComparison.OrdinalIgnoreCase)
                ElseIf inSection AndAlso line.Contains("=") AndAlso
                        String.Equals(line.Split("="c)(0).Trim, key, StringComparison.OrdinalIgnoreCase) Then
                    Return line.Substring(line.IndexOf("="c) + 1).Trim
                End If
            Next
            Return String.Empty
        End Function
    End Class

    Public NotInheritable Class TProcess
        ''' <summary>Ends every running process whose name is name; "N" asks for a match by name.</summary>
        Public Shared Sub KillProcess(ByVal mode As String, ByVal name As String)
            For Each p As Process In Process.GetProcessesByName(name)
                p.Kill()
            Next
        End Sub
    End Class

    Public NotInheritable Class TImage
        ''' <summary>Shows the picture fitted inside the box, its proportions kept.</summary>
        Public Shared Sub FitlyDisplayImage(ByVal pb As PictureBox, ByVal file As String)
            ' Read through a stream, which MONO_IOMAP lets take the backslash path.
            Using fs As New FileStream(file, FileMode.Open, FileAccess.Read), img As Image = Image.FromStream(fs)
                pb.SizeMode = PictureBoxSizeMode.Zoom
                pb.Image = New Bitmap(img)
            End Using
        End Sub
    End Class
End Namespace
