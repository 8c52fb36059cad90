' Contract for editable bound rows. Delete takes its row ByRef, so an implementation can replace
' the caller's variable.
Option Strict On
Option Explicit On
Interface intDataBind
    Function DataView() As DataView
    Function Insert() As DataRow
    Sub Delete(ByRef DelRow As DataRow)
    Sub Save()
    Sub Cancel()
    Sub Dispose()
End Interface
