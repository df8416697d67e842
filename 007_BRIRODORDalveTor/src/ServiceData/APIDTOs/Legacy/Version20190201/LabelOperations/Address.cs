/*
 * Holds one postal address with contact details for the legacy label operations, and copies it to
 * and from the current Address type one property at a time. Parcel calls both mappers for its
 * pickup and delivery addresses, so a new property has to be added to both mappers to survive a
 * round trip.
 */
using AHCommon = BRIRODOR.DalveTor.ServiceData.APIDTOs.LabelOperations;

namespace BRIRODOR.DalveTor.ServiceData.APIDTOs.Legacy.Version20190201.LabelOperations
{
    public class Address
	{
		public Address() { }

		#region Properties

		public string City { get; set; }

		public string ContactEmail { get; set; }

		public string ContactName { get; set; }

		public string ContactPhone { get; set; }

		public string CountryIsoCode { get; set; }

		public string HouseNumber { get; set; }

		public string HouseNumberInfo { get; set; }

		public string Name { get; set; }

		public string Street { get; set; }

		public string ZipCode { get; set; }

		#endregion

		#region Data mappers

		/// <summary>
		/// Builds a new current-version Address in which all ten string properties carry over
		/// exactly as they are, with no trimming or checks.
		/// </summary>
		public AHCommon.Address MapToLatest()
            => new AHCommon.Address()
            {
				City = City,
				ContactEmail = ContactEmail,
				ContactName = ContactName,
				ContactPhone = ContactPhone,
				CountryIsoCode = CountryIsoCode,
				HouseNumber = HouseNumber,
				HouseNumberInfo = HouseNumberInfo,
				Name = Name,
				Street = Street,
				ZipCode = ZipCode,
            };

		/// <summary>
		/// Reads latestData with no null check, so the caller must pass a non-null address.
		/// </summary>
		public static Address MapFromLatest(AHCommon.Address latestData)
            => new Address()
            {
				City = latestData.City, 
				ContactEmail = latestData.ContactEmail, 
				ContactName = latestData.ContactName, 
				ContactPhone = latestData.ContactPhone, 
				CountryIsoCode = latestData.CountryIsoCode, 
				HouseNumber = latestData.HouseNumber, 
				HouseNumberInfo = latestData.HouseNumberInfo, 
				Name = latestData.Name, 
				Street = latestData.Street, 
				ZipCode = latestData.ZipCode,
            };
		#endregion
	}
}
