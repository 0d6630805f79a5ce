' Reads and writes AutoLISP variables in the active drawing through the late-bound Visual LISP COM
' object, calling LISP functions by name; Option Strict Off permits these late-bound calls.
Option Strict Off
Option Explicit On

Imports Autodesk.AutoCAD.Runtime
Imports Autodesk.AutoCAD.ApplicationServices
Imports Autodesk.AutoCAD.DatabaseServices
Imports Autodesk.AutoCAD.Geometry
Imports Autodesk.AutoCAD.EditorInput


Module ModuleCONVUTMGEO

    Function GetLispVar(ByVal varname As String)

        Dim vla As Object
        Dim vlt, varvalue As Object

        vla = CreateObject("VL.APPLICATION.16")

        vlt = vla.ActiveDocument.Functions
        ' read turns the name text into a symbol, and eval returns that symbol's current value.
        varvalue = vlt.Item("eval").funcall(vlt.Item("read").funcall(varname))
        vlt = Nothing

        GetLispVar = varvalue
    End Function
    Sub SetLispVar(ByVal varname As String, ByVal value As Object)

        Dim vla As Object
        Dim vlt As Object

        vla = CreateObject("VL.APPLICATION.16")

        vlt = vla.ActiveDocument.Functions
        ' set binds the symbol produced by read to the supplied value.
        vlt.Item("set").funcall(vlt.Item("read").funcall(varname), value)
        vlt = Nothing

    End Sub

End Module
