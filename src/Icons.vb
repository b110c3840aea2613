' Loads an image embedded as a manifest resource of this assembly, prefixing the given name with a
' fixed namespace path, and returns it as a Bitmap.
Imports System.IO
Imports System.Drawing
Imports System.Reflection

Public Class Icons

    Public Shared Function LoadIcon(ByVal IconResourceName As String) As Drawing.Image
        Dim Target As Assembly = GetType(Icons).Assembly
        Dim ResourceLocation As String = _
            String.Format("CylaTia.Administration.ActiveSync.{0}", IconResourceName)
        Dim IconStream As Stream = Target.GetManifestResourceStream(ResourceLocation)

        Return New Bitmap(IconStream)
    End Function

End Class
