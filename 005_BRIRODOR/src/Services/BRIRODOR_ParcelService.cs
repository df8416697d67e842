namespace BRIRODOR.Services
{
  using System.Xml.Serialization;
  using System;
  using System.Collections.Generic;
  using System.Linq;
  using System.Web.Services;
  using System.Windows.Forms;
  using DataTypes;
  using DTU;
  using Utility;
  using System.Diagnostics;

  [Serializable]
  [System.CodeDom.Compiler.GeneratedCode("xsd", "2.0.50727.3038")]
  [DebuggerStepThrough]
  [System.ComponentModel.DesignerCategory("code")]
  [XmlType(AnonymousType = true)]
  [XmlRoot(Namespace = "", IsNullable = false)]
  public class services
  {
    private Dictionary<int, servicesItem> names_d;
    [XmlIgnore]
    public bool Enabled { get; set; }
    [XmlIgnore]
    public bool Checked { get; set; }
    [XmlIgnore]
    public bool Visible { get; set; }
    [XmlArrayItem("item", IsNullable = false)]
    public servicesItem[] Names { get; set; }
    [XmlIgnore]
    public Dictionary<int, servicesItem> Names_D
    {
      get
      {
        if (names_d == null) { names_d = Names != null ? Names.GroupBy<servicesItem, int>(i => i.SID).ToDictionary(k => k.Key, v => v.First()) : new Dictionary<int, servicesItem>(); }
        return names_d;
      }
    }
    [System.Xml.Serialization.XmlArrayItemAttribute("item", IsNullable = false)]
    public matrixItem[] Matrix { get; set; }
    [System.Xml.Serialization.XmlArrayItemAttribute("item", IsNullable = false)]
    public servicesItem2[] Conditions { get; set; }
    [System.Xml.Serialization.XmlArrayItemAttribute("item", IsNullable = false)]
    public servicesItem3[] DispServPlaces { get; set; }
    [System.Xml.Serialization.XmlArrayItemAttribute("item", IsNullable = false)]
    public insServiceCtrItem[] AddOnInsurance { get; set; }
    [System.Xml.Serialization.XmlArrayItemAttribute("item", IsNullable = false)]
    public CODItem[] COD { get; set; }
    [System.Xml.Serialization.XmlArrayItemAttribute("item", IsNullable = false)]
    public SDSItem[] SDS { get; set; }
    public servicesDDS DDS { get; set; }
    [System.Xml.Serialization.XmlArrayItemAttribute("item", IsNullable = false)]
    public SMSItem[] SMS { get; set; }
    [System.Xml.Serialization.XmlArrayItemAttribute("item", IsNullable = false)]
    public PSS_PRS[] PSS_PRS { get; set; }
    [System.Xml.Serialization.XmlArrayItemAttribute("item", IsNullable = false)]
    public PickupReq[] PickupReq { get; set; }
  }

  [Serializable]
  [System.CodeDom.Compiler.GeneratedCode("xsd", "2.0.50727.3038")]
  [DebuggerStepThrough]
  [System.ComponentModel.DesignerCategory("code")]
  [XmlType(AnonymousType = true)]
  public class servicesItem
  {
    [System.Xml.Serialization.XmlAttributeAttribute()]
    public byte SID { get; set; }

    [System.Xml.Serialization.XmlAttributeAttribute()]
    public byte ShowLabel { get; set; }

    [System.Xml.Serialization.XmlAttributeAttribute()]
    public bool Show { get; set; }

    [System.Xml.Serialization.XmlAttributeAttribute()]
    public string GLOID { get; set; }

    [System.Xml.Serialization.XmlAttributeAttribute()]
    public byte OnlyFirstParcel { get; set; }

    [System.Xml.Serialization.XmlAttributeAttribute()]
    public string PickupCtrs { get; set; }

    [System.Xml.Serialization.XmlAttributeAttribute()]
    public ZoneType Zone { get; set; }

    [System.Xml.Serialization.XmlAttributeAttribute()]
    public string RO { get; set; }

    [System.Xml.Serialization.XmlAttributeAttribute()]
    public string EN { get; set; }

    [System.Xml.Serialization.XmlAttributeAttribute()]
    public string SL { get; set; }

    [System.Xml.Serialization.XmlAttributeAttribute()]
    public string CS { get; set; }

    [System.Xml.Serialization.XmlAttributeAttribute()]
    public string HU { get; set; }

    [System.Xml.Serialization.XmlAttributeAttribute()]
    public string SK { get; set; }

    [System.Xml.Serialization.XmlAttributeAttribute()]
    public string HR { get; set; }

    [System.Xml.Serialization.XmlAttributeAttribute()]
    public string SR { get; set; }

    [System.Xml.Serialization.XmlAttributeAttribute()]
    public byte DefVal { get; set; }

    [System.Xml.Serialization.XmlAttributeAttribute()]
    public byte CanEdit { get; set; }

    [System.Xml.Serialization.XmlAttributeAttribute()]
    public string WarningMsg { get; set; }
  }

  [Serializable]
  [System.CodeDom.Compiler.GeneratedCode("xsd", "2.0.50727.3038")]
  [DebuggerStepThrough]
  [System.ComponentModel.DesignerCategory("code")]
  [XmlType(AnonymousType = true)]
  public class matrixItem
  {
    private byte s1Field;
    private byte s2Field;
    private byte conditionField;

    [System.Xml.Serialization.XmlAttributeAttribute()]
    public byte S1
    {
      get
      {
        return this.s1Field;
      }
      set
      {
        this.s1Field = value;
      }
    }

    [System.Xml.Serialization.XmlAttributeAttribute()]
    public byte S2
    {
      get
      {
        return this.s2Field;
      }
      set
      {
        this.s2Field = value;
      }
    }

    [System.Xml.Serialization.XmlAttributeAttribute()]
    public byte Condition
    {
      get
      {
        return this.conditionField;
      }
      set
      {
        this.conditionField = value;
      }
    }
  }

  [Serializable]
  [System.CodeDom.Compiler.GeneratedCode("xsd", "2.0.50727.3038")]
  [DebuggerStepThrough]
  [System.ComponentModel.DesignerCategory("code")]
  [XmlType(AnonymousType = true)]
  public class servicesItem2
  {
    private byte cIDField;

    private string descField;

    [System.Xml.Serialization.XmlAttributeAttribute()]
    public byte CID
    {
      get
      {
        return this.cIDField;
      }
      set
      {
        this.cIDField = value;
      }
    }

    [System.Xml.Serialization.XmlAttributeAttribute()]
    public string Desc
    {
      get
      {
        return this.descField;
      }
      set
      {
        this.descField = value;
      }
    }
  }

  [Serializable]
  [System.CodeDom.Compiler.GeneratedCode("xsd", "2.0.50727.3038")]
  [DebuggerStepThrough]
  [System.ComponentModel.DesignerCategory("code")]
  [XmlType(AnonymousType = true)]
  public class servicesItem3
  {
    private int aIDField;
    private string nameField;
    private string cityField;
    private ushort zipField;
    private string countryField;
    private string inCountryField;

    [System.Xml.Serialization.XmlAttributeAttribute()]
    public int AID
    {
      get
      {
        return this.aIDField;
      }
      set
      {
        this.aIDField = value;
      }
    }

    [System.Xml.Serialization.XmlAttributeAttribute()]
    public string Name
    {
      get
      {
        return this.nameField;
      }
      set
      {
        this.nameField = value;
      }
    }

    [System.Xml.Serialization.XmlAttributeAttribute()]
    public string City
    {
      get
      {
        return this.cityField;
      }
      set
      {
        this.cityField = value;
      }
    }

    [System.Xml.Serialization.XmlAttributeAttribute()]
    public ushort Zip
    {
      get
      {
        return this.zipField;
      }
      set
      {
        this.zipField = value;
      }
    }

    [System.Xml.Serialization.XmlAttributeAttribute()]
    public string Country
    {
      get
      {
        return this.countryField;
      }
      set
      {
        this.countryField = value;
      }
    }

    [System.Xml.Serialization.XmlAttributeAttribute()]
    public string InCountry
    {
      get
      {
        return this.inCountryField;
      }
      set
      {
        this.inCountryField = value;
      }
    }
  }

  [Serializable]
  [System.CodeDom.Compiler.GeneratedCode("xsd", "2.0.50727.3038")]
  [DebuggerStepThrough]
  [System.ComponentModel.DesignerCategory("code")]
  [XmlType(AnonymousType = true)]
  public class insServiceCtrItem
  {
    private insServiceCtrItemItem[] itemField;
    private string ctrCodeField;

    /// <summary>
    /// Gets or sets the item.
    /// </summary>
    /// <value>The item.</value>
    [System.Xml.Serialization.XmlElement("item")]
    public insServiceCtrItemItem[] item
    {
      get
      {
        return this.itemField;
      }
      set
      {
        this.itemField = value;
      }
    }

    /// <summary>
    /// Gets or sets the CTR code.
    /// </summary>
    /// <value>The CTR code.</value>
    [System.Xml.Serialization.XmlAttributeAttribute()]
    public string CtrCode
    {
      get
      {
        return this.ctrCodeField;
      }
      set
      {
        this.ctrCodeField = value;
      }
    }
  }

  [Serializable]
  [System.CodeDom.Compiler.GeneratedCode("xsd", "2.0.50727.3038")]
  [DebuggerStepThrough]
  [System.ComponentModel.DesignerCategory("code")]
  [XmlType(AnonymousType = true)]
  public class insServiceCtrItemItem
  {
    private string gLOIDField;
    private decimal fromField;
    private decimal toField;

    /// <summary>
    /// Gets or sets the GLOID.
    /// </summary>
    /// <value>The GLOID.</value>
    [System.Xml.Serialization.XmlAttributeAttribute()]
    public string GLOID
    {
      get
      {
        return this.gLOIDField;
      }
      set
      {
        this.gLOIDField = value;
      }
    }

    /// <summary>
    /// Gets or sets a value indicating whether [for export].
    /// </summary>
    /// <value><c>true</c> if [for export]; otherwise, <c>false</c>.</value>
    [System.Xml.Serialization.XmlAttributeAttribute()]
    public bool ForExport { get; set; }


    /// <summary>
    /// Gets or sets from.
    /// </summary>
    /// <value>From.</value>
    [System.Xml.Serialization.XmlAttributeAttribute()]
    public decimal From
    {
      get
      {
        return this.fromField;
      }
      set
      {
        this.fromField = value;
      }
    }

    /// <summary>
    /// Gets or sets to.
    /// </summary>
    /// <value>To.</value>
    [System.Xml.Serialization.XmlAttributeAttribute()]
    public decimal To
    {
      get
      {
        return this.toField;
      }
      set
      {
        this.toField = value;
      }
    }
  }

  [Serializable]
  [System.CodeDom.Compiler.GeneratedCode("xsd", "2.0.50727.3038")]
  [DebuggerStepThrough]
  [System.ComponentModel.DesignerCategory("code")]
  [XmlType(AnonymousType = true)]
  public class CODItem
  {
    private string ctrCodeField;
    private string currencyField;
    private decimal roundField;
    private uint maxField;

    /// <summary>
    /// Gets or sets the CTR code.
    /// </summary>
    /// <value>The CTR code.</value>
    [System.Xml.Serialization.XmlAttributeAttribute()]
    public string CtrCode
    {
      get
      {
        return this.ctrCodeField;
      }
      set
      {
        this.ctrCodeField = value;
      }
    }

    /// <summary>
    /// Gets or sets the currency.
    /// </summary>
    /// <value>The currency.</value>
    [System.Xml.Serialization.XmlAttributeAttribute()]
    public string Currency
    {
      get
      {
        return this.currencyField;
      }
      set
      {
        this.currencyField = value;
      }
    }

    /// <summary>
    /// Gets or sets the round.
    /// </summary>
    /// <value>The round.</value>
    [System.Xml.Serialization.XmlAttributeAttribute()]
    public decimal Round
    {
      get
      {
        return this.roundField;
      }
      set
      {
        this.roundField = value;
      }
    }

    /// <summary>
    /// Gets or sets the max.
    /// </summary>
    /// <value>The max.</value>
    [System.Xml.Serialization.XmlAttributeAttribute()]
    public uint Max
    {
      get
      {
        return this.maxField;
      }
      set
      {
        this.maxField = value;
      }
    }
  }

  [Serializable]
  [System.CodeDom.Compiler.GeneratedCode("xsd", "2.0.50727.3038")]
  [DebuggerStepThrough]
  [System.ComponentModel.DesignerCategory("code")]
  [XmlType(AnonymousType = true)]
  public class SDSItem
  {
    [System.Xml.Serialization.XmlAttributeAttribute()]
    public string CtrCode { get; set; }

    [System.Xml.Serialization.XmlAttributeAttribute()]
    public byte From { get; set; }

    [System.Xml.Serialization.XmlAttributeAttribute()]
    public byte To { get; set; }

    [System.Xml.Serialization.XmlAttributeAttribute()]
    public byte Min { get; set; }
  }

  [Serializable]
  [System.CodeDom.Compiler.GeneratedCode("xsd", "2.0.50727.3038")]
  [DebuggerStepThrough]
  [System.ComponentModel.DesignerCategory("code")]
  [XmlType(AnonymousType = true)]
  public class servicesDDS
  {
    [System.Xml.Serialization.XmlAttributeAttribute()]
    public byte MaxDays { get; set; }
  }

  [Serializable]
  [System.CodeDom.Compiler.GeneratedCode("xsd", "2.0.50727.3038")]
  [DebuggerStepThrough]
  [System.ComponentModel.DesignerCategory("code")]
  [XmlType(AnonymousType = true)]
  public class SMSItem
  {
    [System.Xml.Serialization.XmlAttributeAttribute()]
    public string CtrCode { get; set; }

    [System.Xml.Serialization.XmlAttributeAttribute()]
    public string AreaCode { get; set; }

    [System.Xml.Serialization.XmlAttributeAttribute()]
    public string OpCodes { get; set; }
  }

  [Serializable]
  [System.CodeDom.Compiler.GeneratedCode("xsd", "2.0.50727.3038")]
  [DebuggerStepThrough]
  [System.ComponentModel.DesignerCategory("code")]
  [XmlType(AnonymousType = true)]
  public class PSS_PRS
  {
    [System.Xml.Serialization.XmlAttributeAttribute()]
    public string CtrCode { get; set; }

    [System.Xml.Serialization.XmlAttributeAttribute()]
    public string LatestHour_Nat { get; set; }

    [System.Xml.Serialization.XmlAttributeAttribute()]
    public string LatestHour_Int { get; set; }
  }

  [Serializable]
  [System.CodeDom.Compiler.GeneratedCode("xsd", "2.0.50727.3038")]
  [DebuggerStepThrough]
  [System.ComponentModel.DesignerCategory("code")]
  [XmlType(AnonymousType = true)]
  public class PickupReq
  {
    [System.Xml.Serialization.XmlAttributeAttribute()]
    public string CtrCode { get; set; }
  }
}
