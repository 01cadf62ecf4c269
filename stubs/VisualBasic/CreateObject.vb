' STAND-IN for one member of Visual Basic's run-time, Interaction.CreateObject, as AlneFen calls it (MailHelper's
' CreateObject("Outlook.Application")). It is linked into AlneFen, whose root namespace it takes, so that unchanged
' call binds here before the imported Microsoft.VisualBasic. The run-time for Mono starts its search from the calling
' assembly's file; the launcher loads AlneFen from its bytes, which leave no file, so that search fails before it
' begins. This one finds the class whose ProgId or full name is the given name among the loaded assemblies, then
' among the .dll and .exe files of the program's folder, creates it, and raises error 429 as before when none fits.
Imports System.Reflection
Imports System.Runtime.InteropServices

Friend Module ComObjects

    Friend Function CreateObject(ByVal ProgId As String) As Object
        Dim found = FindClass(ProgId, AppDomain.CurrentDomain.GetAssemblies())
        If found Is Nothing Then
            Dim folder = AppDomain.CurrentDomain.BaseDirectory
            Dim files = IO.Directory.GetFiles(folder, "*.dll").Concat(IO.Directory.GetFiles(folder, "*.exe"))
            found = FindClass(ProgId, files.Select(AddressOf Assembly.LoadFrom))
        End If
        If found Is Nothing Then Err.Raise(429)
        Return Activator.CreateInstance(found)
    End Function

    Private Function FindClass(ByVal ProgId As String, ByVal assemblies As IEnumerable(Of Assembly)) As Type
        For Each candidate In assemblies
            For Each found In candidate.GetTypes().Where(Function(t) t.IsClass)
                Dim attribute = found.GetCustomAttribute(Of ProgIdAttribute)()
                If String.Equals(found.FullName, ProgId, StringComparison.OrdinalIgnoreCase) OrElse
                   (attribute IsNot Nothing AndAlso String.Equals(attribute.Value, ProgId, StringComparison.OrdinalIgnoreCase)) Then Return found
            Next
        Next
        Return Nothing
    End Function

End Module
