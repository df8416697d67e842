using System.Xml.Serialization;
using System;
using System.Windows.Forms;
using System.Linq;
using System.ComponentModel;
using System.Xml;
using BRIRODOR.DalveTor.ServiceData.ConnectAPIDTOs.MasterData;
using BRIRODOR.Utility;
using BRIRODOR.Controls;


[System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.3038")]
[System.SerializableAttribute()]
[System.Diagnostics.DebuggerStepThroughAttribute()]
[System.ComponentModel.DesignerCategoryAttribute("code")]
[System.Xml.Serialization.XmlTypeAttribute(AnonymousType = true)]
[System.Xml.Serialization.XmlRootAttribute(Namespace = "", IsNullable = false)]
public class tours
{

    [System.Xml.Serialization.XmlElementAttribute("tour")]
    public ToursData[] Tours
    {
        get;set;
    }
}

public class Routing
{
    [XmlAttribute("depo")]
    public string Depo
    {
        get; set;
    }
    [XmlAttribute("depotnumber")]
    public string DepotNumber
    {
        get; set;
    }
    [XmlAttribute("hubsorting")]
    public string HubSorting
    {
        get; set;
    }
    [XmlAttribute("driver")]
    public string Driver
    {
        get; set;
    }

    
}

public class HouseNumberRange : Routing
{
    [XmlAttribute("type")]
    public HouseNumberRangeType HouseNumberRangeType
    {
        get; set;
    }
    [XmlAttribute("from")]
    public int From
    {
        get; set;
    }
    [XmlAttribute("to")]
    public int To
    {
        get; set;
    }
}

public class Street : Routing
{
    [XmlAttribute("name")]
    public string StreetName
    {
        get; set;
    }
    [XmlElement(ElementName = "range")]
    public HouseNumberRange[] HouseNumberRanges
    {
        get; set;
    }
}

[System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.3038")]
[System.SerializableAttribute()]
[System.Diagnostics.DebuggerStepThroughAttribute()]
[System.ComponentModel.DesignerCategoryAttribute("code")]
[System.Xml.Serialization.XmlTypeAttribute(AnonymousType = true)]
public class ToursData : Routing
{

    [System.Xml.Serialization.XmlAttributeAttribute("country")]
    public string CountryCode
    {
        get;set;
    }

    [System.Xml.Serialization.XmlAttributeAttribute("zipcode")]
    public string ZipCode
    {
        get;set;
    }

    [System.Xml.Serialization.XmlAttributeAttribute("t09")]
    public bool T09
    {
        get;set;
    }

    [System.Xml.Serialization.XmlAttributeAttribute("t10")]
    public bool T10
    {
        get;set;
    }

    [System.Xml.Serialization.XmlAttributeAttribute("t12")]
    public bool T12
    {
        get;set;
    }

    [System.Xml.Serialization.XmlAttributeAttribute("sat")]
    public bool SAT
    {
        get;set;
    }

    [System.Xml.Serialization.XmlAttributeAttribute("sds")]
    public bool SDS
    {
        get;set;
    }

    [System.Xml.Serialization.XmlAttributeAttribute("dpv")]
    public bool DPV
    {
        get;set;
    }

    [System.Xml.Serialization.XmlAttributeAttribute("rsvc")]
    public bool RSvc
    {
        get;set;
    }

    [System.Xml.Serialization.XmlElementAttribute("street")]
    public Street[] Streets
    {
        get;set;
    }
}
