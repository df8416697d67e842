/*
 * Describes one legacy parcel: client data, cash-on-delivery values, content, count, two
 * addresses, pickup date and services. It converts to the current Parcel and back, and hands the
 * addresses and services to their own mappers. GetPrintDataRequest uses MapToLatest for every
 * parcel it sends on.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using BRIRODOR.DalveTor.ServiceData.APIDTOs.Common;
using AHCommon = BRIRODOR.DalveTor.ServiceData.APIDTOs.LabelOperations;

namespace BRIRODOR.DalveTor.ServiceData.APIDTOs.Legacy.Version20190201.LabelOperations
{
    public class Parcel
	{
		public Parcel()
		{
			// Count defaults to 1 so a parcel built without an explicit count still stands for one
			// item; the service list starts empty.
			Count = 1;
			ServiceList = new List<Service>();
		}

		#region Properties

		public int ClientNumber { get; set; }
		
		public string ClientReference { get; set; }

		/// <summary>
		/// Nullable, so a parcel can leave the cash-on-delivery amount unset; both mappers pass
		/// null through as it is.
		/// </summary>
		public decimal? CODAmount { get; set; }

		public string CODCurrency { get; set; }

		public string CODReference { get; set; }

		public string Content { get; set; }

		public int Count { get; set; }

		public Address DeliveryAddress { get; set; }

		public Address PickupAddress { get; set; }

		public DateTime? PickupDate { get; set; }

		public List<Service> ServiceList { get; set; }

		#endregion

		#region Data mappers

		/// <summary>
		/// Both addresses are mapped without a null check, so a Parcel must have DeliveryAddress
		/// and PickupAddress set before this call.
		/// </summary>
		public AHCommon.Parcel MapToLatest()
            => new AHCommon.Parcel()
            {
				CODAmount = CODAmount,
				DeliveryAddress = DeliveryAddress.MapToLatest(),
				PickupAddress = PickupAddress.MapToLatest(),
                ClientNumber = ClientNumber,
                ClientReference = ClientReference,
                CODCurrency = CODCurrency,
                CODReference = CODReference,
                Content = Content,
                Count = Count,
                ParcelNumber = null,
				PickupDate = PickupDate,
                ServiceList = ServiceList?.Select(it => it.MapToLatest()).ToList(),
			};

		/// <summary>
		/// The reverse mapping leaves out the current ParcelNumber, so it is lost on the way back.
		/// Both addresses must be non-null, and a null ServiceList stays null.
		/// </summary>
		public static Parcel MapFromLatest(AHCommon.Parcel latestData)
            => new Parcel()
            {
				CODAmount = latestData.CODAmount,
				DeliveryAddress = Address.MapFromLatest(latestData.DeliveryAddress),
				PickupAddress = Address.MapFromLatest(latestData.PickupAddress),
                ClientNumber = latestData.ClientNumber,
                ClientReference = latestData.ClientReference,
                CODCurrency = latestData.CODCurrency,
                CODReference = latestData.CODReference,
                Content = latestData.Content,
                Count = latestData.Count,
                PickupDate = latestData.PickupDate,
                ServiceList = latestData.ServiceList?.Select(it => Service.MapFromLatest(it)).ToList(),
			};
		#endregion
	}
}
