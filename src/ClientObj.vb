' Exposes one assembly-wide Clients field, which stays Nothing until some code assigns it.
Option Strict On
Option Explicit On
Module ClientObj
    Friend Clients As ClientDefs
End Module
