''' <summary>
''' Holds five shared IDMaps instances: catalogs, rations, mixes, clients, mills.
''' </summary>
Module DB_SQLExpress_IDMaps
  Friend _CatalogMap As New IDMaps
  Friend _RationMap As New IDMaps
  Friend _MixMap As New IDMaps
  Friend _ClientMap As New IDMaps
  Friend _MillMap As New IDMaps
End Module
