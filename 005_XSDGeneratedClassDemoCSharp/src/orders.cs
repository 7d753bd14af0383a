using System.Xml.Serialization;


/// <remarks/>
[System.Xml.Serialization.XmlTypeAttribute(Namespace="http://zallafen/xmlfordotnet")]
[System.Xml.Serialization.XmlRootAttribute(Namespace="http://zallafen/xmlfordotnet", IsNullable=false)]
public class orders {
    
    /// <remarks/>
    [System.Xml.Serialization.XmlElementAttribute("order")]
    public ordersOrder[] order;
}

/// <remarks/>
[System.Xml.Serialization.XmlTypeAttribute(Namespace="http://zallafen/xmlfordotnet")]
public class ordersOrder {
    
    /// <remarks/>
    [System.Xml.Serialization.XmlArrayItemAttribute("item", IsNullable=false)]
    public ordersOrderItem[] items;
    
    /// <remarks/>
    public ordersOrderCustomer customer;
    
    /// <remarks/>
    [System.Xml.Serialization.XmlAttributeAttribute(DataType="date")]
    public System.DateTime date;

    /// <remarks/>
    [System.Xml.Serialization.XmlIgnoreAttribute()]
    public bool dateSpecified;
}

/// <remarks/>
[System.Xml.Serialization.XmlTypeAttribute(Namespace="http://zallafen/xmlfordotnet")]
public class ordersOrderItem {
    
    /// <remarks/>
    [System.Xml.Serialization.XmlAttributeAttribute()]
    public string itemID;
    
    /// <remarks/>
    [System.Xml.Serialization.XmlAttributeAttribute(DataType="positiveInteger")]
    public string quantity;
}

/// <remarks/>
[System.Xml.Serialization.XmlTypeAttribute(Namespace="http://zallafen/xmlfordotnet")]
public class ordersOrderCustomer {
    
    /// <remarks/>
    public string name;
    
    /// <remarks/>
    public string address;
    
    /// <remarks/>
    public string phone;
}
