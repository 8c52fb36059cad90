''' <summary>
''' Bundles one ration's data: the six collections passed to the constructor are stored as given,
''' and the feeds are kept as a list with one collection each.
''' </summary>
Friend Class iRationData

    Friend RatRations As Collection
    Friend RatFeeds As List(Of Collection)
    Friend RatCon As Collection
    Friend RatReq As Collection
    Friend RatTot As Collection
    Friend RatDif As Collection

    Friend Sub New(ByVal iRatRations As Collection, ByVal iRatFeeds As List(Of Collection), ByVal iRatCon As Collection, ByVal iRatReq As Collection, ByVal iRatTot As Collection, ByVal iRatDif As Collection)

        RatRations = iRatRations
        RatFeeds = iRatFeeds
        RatCon = iRatCon
        RatReq = iRatReq
        RatTot = iRatTot
        RatDif = iRatDif

    End Sub

End Class
