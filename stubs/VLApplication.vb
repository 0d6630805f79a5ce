' Stand-in for AutoCAD's Visual LISP ActiveX server (VL.APPLICATION.16), which lives only inside
' AutoCAD. It holds one LISP session, the active drawing's, whose symbols outlive each
' CreateObject as in AutoCAD, and serves only what ModuleCONVUTMGEO calls:
' ActiveDocument.Functions.Item(name).funcall(args) for read, eval and set.
<ProgId("VL.APPLICATION.16")>
Public Class VLApplication

    ' The drawing's symbols and their values.
    Private Shared ReadOnly Values As New Dictionary(Of String, Object)

    ' The LISP function that Item returned, or Nothing for the application itself.
    Private ReadOnly FunctionName As String

    Public Sub New()
    End Sub

    Private Sub New(ByVal name As String)
        FunctionName = name
    End Sub

    Public ReadOnly Property ActiveDocument As VLApplication
        Get
            Return Me
        End Get
    End Property

    Public ReadOnly Property Functions As VLApplication
        Get
            Return Me
        End Get
    End Property

    Public Function Item(ByVal name As String) As VLApplication
        Return New VLApplication(name)
    End Function

    Public Function funcall(ByVal ParamArray args() As Object) As Object
        Select Case FunctionName.ToLowerInvariant()
            Case "read"
                ' LISP symbols ignore case: the reader writes them in capitals.
                Return New Symbol(CStr(args(0)).ToUpperInvariant())
            Case "eval"
                Dim value As Object = Nothing
                Values.TryGetValue(DirectCast(args(0), Symbol).Name, value)
                Return value
            Case "set"
                Values(DirectCast(args(0), Symbol).Name) = args(1)
                Return args(1)
        End Select
        Throw New MissingMethodException("LISP function not served by this stand-in: " & FunctionName)
    End Function

    ' A LISP symbol, as read returns it.
    Public Class Symbol
        Public ReadOnly Name As String

        Public Sub New(ByVal name As String)
            Me.Name = name
        End Sub
    End Class

End Class
