' Nested type holding Shopify orders as a raw Newtonsoft.Json JArray.
Imports Newtonsoft.Json
Imports Newtonsoft.Json.Linq

Public Class ClsShopifyOrders

    Public Class clsShopifyOrders
        Public Property orders As JArray


    End Class

End Class
