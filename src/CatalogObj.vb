' Exposes one assembly-wide Catalogs field, which stays Nothing until some code assigns it.
Option Strict On
Option Explicit On
Module CatalogObj
    Friend Catalogs As CatalogDefs
End Module
