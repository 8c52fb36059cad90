' Exposes one assembly-wide Mills field, which stays Nothing until some code assigns it.
Option Strict On
Option Explicit On
Module MillObj
    Friend Mills As MillDefs
End Module
