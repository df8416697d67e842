/*
 * Legacy parcel shape with two-way conversion to the latest parcel type. MapToLatest and
 * MapFromLatest copy the same scalar fields one to one. Both addresses go to Address's own
 * converters, and each service goes through Service's matching method. PrintDataInfo and
 * GetPrintDataRequest use these converters when they map their nested parcels.
 */
using System;
using System.Collections.Generic;
using System.Linq;

namespace BRIRODOR.DalveTor.APIServiceData.APIDTOs.Legacy.Version20220706.LabelOperations {
  public class Parcel {
    public Parcel() {
      // Count starts at 1, so a new parcel counts as one piece; both converters copy Count
      // explicitly, so a source value of 0 passes through unchanged.
      this.Count = 1;
      this.ServiceList = new List<Service>();
    }

    public long? ParcelNumber { get; set; }
    public int ClientNumber { get; set; }
    public string ClientReference { get; set; }
    public decimal? CODAmount { get; set; }
    public string CODCurrency { get; set; }
    public string CODReference { get; set; }
    public string Content { get; set; }
    public string ContentInternal { get; set; }
    public decimal? ContentValue { get; set; }
    public int Count { get; set; }
    public Address DeliveryAddress { get; set; }
    public Address PickupAddress { get; set; }
    public DateTime? PickupDate { get; set; }
    public List<Service> ServiceList { get; set; }

    /// <summary>
    /// ServiceList uses a null-conditional call, so a null list maps to null rather than to an
    /// empty list.
    /// </summary>
    public ServiceData.APIDTOs.LabelOperations.Parcel MapToLatest() {
      return new ServiceData.APIDTOs.LabelOperations.Parcel {
        CODAmount = this.CODAmount,
        DeliveryAddress = this.DeliveryAddress.MapToLatest(),
        PickupAddress = this.PickupAddress.MapToLatest(),
        ClientNumber = this.ClientNumber,
        ClientReference = this.ClientReference,
        CODCurrency = this.CODCurrency,
        CODReference = this.CODReference,
        Content = this.Content,
        ContentInternal = this.ContentInternal,
        ContentValue = this.ContentValue,
        Count = this.Count,
        ParcelNumber = this.ParcelNumber,
        PickupDate = this.PickupDate,
        ServiceList = this.ServiceList?.Select((it) => it.MapToLatest()).ToList(),
      };
    }

    /// <summary>
    /// latestData must not be null, since every field is read from it directly;
    /// PrintDataInfo.MapFromLatest checks its Parcel for null before calling. The initializer
    /// replaces the constructor's empty ServiceList, so a null source list yields null.
    /// </summary>
    public static Parcel MapFromLatest(ServiceData.APIDTOs.LabelOperations.Parcel latestData) {
      return new Parcel {
        CODAmount = latestData.CODAmount,
        DeliveryAddress = Address.MapFromLatest(latestData.DeliveryAddress),
        PickupAddress = Address.MapFromLatest(latestData.PickupAddress),
        ClientNumber = latestData.ClientNumber,
        ClientReference = latestData.ClientReference,
        CODCurrency = latestData.CODCurrency,
        CODReference = latestData.CODReference,
        Content = latestData.Content,
        ContentInternal = latestData.ContentInternal,
        ContentValue = latestData.ContentValue,
        ParcelNumber = latestData.ParcelNumber,
        Count = latestData.Count,
        PickupDate = latestData.PickupDate,
        ServiceList = latestData.ServiceList?.Select((it) => Service.MapFromLatest(it)).ToList(),
      };
    }
  }
}
