' Stand-in for COM's object lookup behind Visual Basic's GetObject (Microsoft.VisualBasic.Interaction
' cannot create an ActiveX component on Mono: there is no COM). A ProgId names a class of the
' program: the one whose ProgId attribute, or else whose full name, is that ProgId. Linked into a
' project, this module's GetObject is found before Microsoft.VisualBasic's, so calls stay as written.
Imports System.Runtime.InteropServices

Friend Module ComObjects
    ''' <summary>
    ''' The running object table: the running instance of a class, by its ProgId. A class that runs
    ''' once, like an application, puts itself here when it starts.
    ''' </summary>
    Public RunningObjects As New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase)

    ''' <summary>
    ''' The file types whose documents a class of the program opens, with that class's ProgId.
    ''' </summary>
    Private FileClasses As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase) From {{".xls", "Excel.Sheet"}, {".xlsx", "Excel.Sheet"}}

    ''' <summary>
    ''' GetObject(file) opens the file with the class its type belongs to (the class's constructor
    ''' takes the path), and GetObject(, class) returns the class's running instance. Error 429 when
    ''' there is no such class or none is running.
    ''' </summary>
    Public Function GetObject(Optional ByVal PathName As String = Nothing, Optional ByVal [Class] As String = Nothing) As Object
        If [Class] = "" AndAlso PathName <> "" Then FileClasses.TryGetValue(System.IO.Path.GetExtension(PathName), [Class])
        Dim t As Type = FindClass([Class])
        If t Is Nothing Then Err.Raise(429)
        If PathName Is Nothing Then
            If Not RunningObjects.ContainsKey([Class]) Then Err.Raise(429)
            Return RunningObjects([Class])
        End If
        Return Activator.CreateInstance(t, PathName)
    End Function

    Private Function FindClass(ByVal ProgId As String) As Type
        If ProgId = "" Then Return Nothing
        For Each a As System.Reflection.Assembly In AppDomain.CurrentDomain.GetAssemblies()
            Dim types() As Type
            Try
                types = a.GetTypes()
            Catch ex As System.Reflection.ReflectionTypeLoadException
                types = ex.Types
            End Try
            For Each t As Type In types
                If t Is Nothing Then Continue For
                Dim attr() As Object = t.GetCustomAttributes(GetType(ProgIdAttribute), False)
                If attr.Length > 0 AndAlso String.Equals(CType(attr(0), ProgIdAttribute).Value, ProgId, StringComparison.OrdinalIgnoreCase) Then Return t
                If t.FullName = ProgId Then Return t
            Next
        Next
        Return Nothing
    End Function
End Module
