' Stand-in for SHDocVw, Internet Explorer's shell helper library (a COM library, not on this
' machine). Only what the program calls is here; each ShellUIHelper call writes one line on
' standard output naming the call and its arguments, in place of the Windows dialog it would open.

Namespace Global.SHDocVw

    Public Enum OLECMDID
        OLECMDID_SAVEAS = 4
        OLECMDID_PRINT = 6
        OLECMDID_PRINTPREVIEW = 7
        OLECMDID_PAGESETUP = 8
        OLECMDID_PROPERTIES = 10
    End Enum

    Public Enum OLECMDEXECOPT
        OLECMDEXECOPT_DODEFAULT = 0
    End Enum

    Public Class ShellUIHelper
        Public Sub AddFavorite(ByVal URL As String, Optional ByVal Title As Object = Nothing)
            Console.WriteLine("ShellUIHelper.AddFavorite " & URL & " " & CStr(Title))
        End Sub

        Public Function ShowBrowserUI(ByVal bstrName As String, ByRef pvarIn As Object) As Object
            Console.WriteLine("ShellUIHelper.ShowBrowserUI " & bstrName)
            Return Nothing
        End Function

        Public Sub ImportExportFavorites(ByVal fImport As Boolean, ByVal strImpExpPath As String)
            Console.WriteLine("ShellUIHelper.ImportExportFavorites " & fImport & " " & strImpExpPath)
        End Sub

        Public Sub AddDesktopComponent(ByVal URL As String, ByVal Type As String)
            Console.WriteLine("ShellUIHelper.AddDesktopComponent " & URL & " " & Type)
        End Sub
    End Class

End Namespace
