''' <summary>
''' The plug-in's own settings, kept by the host as XML under the setting name "General". An
''' empty string gives the defaults: shown everywhere, enabled, sort order 0.
''' </summary>
Public Class clsPluginSettings

    Public Property ShowInSalesTransactions As Boolean = True
    Public Property ShowInSalesDeliveryTransactions As Boolean = True
    Public Property ShowInSalesOrderTransactions As Boolean = True
    Public Property ShowInPurchaseTransactions As Boolean = True
    Public Property ShowInPurchaseDeliveryTransactions As Boolean = True
    Public Property ShowInPurchaseOrderTransactions As Boolean = True
    Public Property SortOrder As Byte
    Public Property Enabled As Boolean = True

    Public Shared Function DeserializeFromXML(XML As String) As clsPluginSettings
        If String.IsNullOrEmpty(XML) Then Return New clsPluginSettings
        Using Reader As New System.IO.StringReader(XML)
            Return CType(New System.Xml.Serialization.XmlSerializer(GetType(clsPluginSettings)).Deserialize(Reader), clsPluginSettings)
        End Using
    End Function

    Public Function SerializeToXML() As String
        Using Writer As New System.IO.StringWriter
            Call New System.Xml.Serialization.XmlSerializer(GetType(clsPluginSettings)).Serialize(Writer, Me)
            Return Writer.ToString
        End Using
    End Function

End Class
