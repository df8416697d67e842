/*
 * Reads printed parcel rows from the parcels table, groups them into shipments by first parcel
 * number, and returns the shipments keyed by the country code that decides where each one's data
 * goes. GetData runs the query built from sqlFields, BASE_COL_SQL and whereSql. It then calls
 * getServiceData, which calls getSMSToSend and maps each services row through getSvData into
 * Service objects. Those services are attached to shipments and parcels. The collection mode set
 * in the constructor chooses the WHERE clause used by every query, so all three queries cover the
 * same parcels.
 */
using System;
using System.Collections.Generic;
using System.Data;
using System.Globalization;
using System.Linq;
using DTU;

namespace BRIRODOR.DataSending
{
	public class ParcelDataCollector
	{
		/// <summary>
		/// Column order matters: GetData reads firstpnr as r[0] and parcelnr as r[1] by index. The
		/// to_ctr and from_ctr aliases keep only the first two characters of the country fields.
		/// </summary>
		private static string[] sqlFields = new[] {"firstpnr", "parcelnr", "pcount", "substring(to_country, 1,  2) as to_ctr", "substring(from_country, 1,  2) as from_ctr", "from_name", "from_address", "from_housenumber", "from_housenumberinfo", "from_zip", "from_city", "from_contact", "from_phone",
			"from_email", "to_matchcode", "to_name", "to_address", "to_housenumber", "to_housenumberinfo", "to_zip", "to_city", "to_contact", "to_phone", "smsnr", "email", "depo", "sortinginfo", "b2c", "driver", "cod", "curr", "codref", "imported", "printed", "clientnr", "iclientnr", "clientref","info"};

		/// <summary>
		/// {0} takes the joined column list and {1} the mode's condition from whereSql. Deleted
		/// rows and rows without a firstpnr are always excluded.
		/// </summary>
		private const string BASE_COL_SQL = "SELECT {0} FROM parcels WHERE (deleted='' OR deleted IS NULL) AND NOT firstpnr IS NULL AND {1}";

		public enum CollectionType
		{
			/// <summary>
			/// Printed parcels whose datasent is empty or NULL.
			/// </summary>
			Regular,
			/// <summary>
			/// Parcels whose printed value starts with the current day in yyyy.MM.dd form.
			/// </summary>
			Today,
			/// <summary>
			/// Every parcel of any shipment that contains one of SelectedParcels.
			/// </summary>
			Selected
		}

		private CollectionType currentCType;

		public long[] SelectedParcels { get; set; }

		/// <summary>
		/// When Selected is chosen here, SelectedParcels must be set before GetData, since whereSql
		/// and getSMSToSend read it.
		/// </summary>
		public ParcelDataCollector(CollectionType cType)
		{
			this.currentCType = cType;
		}

		public ParcelDataCollector(long[] parcels)
		{
			this.currentCType = CollectionType.Selected;
			this.SelectedParcels = parcels;
		}

		/// <summary>
		/// Returns null when the query yields no rows or when service data cannot be loaded.
		/// Otherwise it returns a map from destination country code to that code's shipments.
		/// </summary>
		public Dictionary<string, Shipment[]> GetData()
		{
			using (DataTable dtParcelData = mdlMain.GetDBData(this.getParcelDataSql(), true, null, true, false))
			{
				if (dtParcelData != null && dtParcelData.Rows.Count > 0)
				{
					// Builds a map from firstpnr to the to_matchcode of that shipment's first row,
					// keeping only non-empty values. getSvData uses it as extra-cover info for IDS
					// and DS services.
					SafeDictionary<long, string> idsData = (from r in dtParcelData.AsEnumerable()
															let pclid = Convert.ToInt64(r[0])
															group r by pclid into s
															let r = s.First()
															let matchcode = Convert.ToString(r["to_matchcode"])
															where matchcode.Length > 0
															select new { Key = s.Key, Value = matchcode })
						.ToSafeDictionary(k => k.Key, v => v.Value);
					SafeDictionary<long, DTU.Service[]> svcData = this.getServiceData(idsData);
					if (svcData == null)
						return null;
					// Groups rows by firstpnr so each group is one shipment, and takes the row
					// with the lowest parcelnr as the source of shipment-level fields. A shipment
					// is kept if the mode is Selected, if its row count equals pcount (for example
					// pcount 3 with 3 rows), or if it was printed more than five minutes ago.
					// printed must parse as yyyy.MM.dd-HH:mm:ss or the query throws. Shipments are
					// grouped by the key from getDataDstCtrCode.
					var list = from r in dtParcelData.AsEnumerable()
							   let sPclID = Convert.ToInt64(r[0])
							   group r by sPclID into s
							   let r = s.OrderBy(i => Convert.ToInt64(i[1])).First()
							   let pCount = Convert.ToInt32(r["pcount"])
							   let printed = DateTime.ParseExact(Convert.ToString(r["printed"]), "yyyy.MM.dd-HH:mm:ss", CultureInfo.InvariantCulture)
							   where this.currentCType == CollectionType.Selected || pCount == s.Count() || printed.AddMinutes(5.0) < DateTime.Now
							   let hasCod = s.Sum(i => Convert.ToDecimal(i["cod"])) > Decimal.Zero
							   let services = svcData[s.Key]
							   let hasPSS = services != null && services.Any(i => i.Code == "P&S" || i.Code == "P&R")
							   let hasXS = services != null && services.Any(i => i.Code == "XS")
							   let fullAddressInFrom = (r["from_housenumber"] == DBNull.Value || string.IsNullOrWhiteSpace(Convert.ToString(r["from_housenumber"]))) && (r["from_housenumberinfo"] == DBNull.Value || string.IsNullOrWhiteSpace(Convert.ToString(r["from_housenumberinfo"])))
							   let fullAddressInTo = (r["to_housenumber"] == DBNull.Value || string.IsNullOrWhiteSpace(Convert.ToString(r["to_housenumber"]))) && (r["to_housenumberinfo"] == DBNull.Value || string.IsNullOrWhiteSpace(Convert.ToString(r["to_housenumberinfo"])))
							   let shipment = new Shipment()
							   {
								   // When any XS service exists, XS is moved off the shipment and
								   // each parcel gets its own XS entries looked up by its
								   // parcelnr. COD currency and reference are set only when cod >
								   // 0. When GEO routing is on and a house number field is filled,
								   // the street, house number and info are also split out. Address
								   // always joins the three parts and trims the ends, so "Main
								   // St", "12" and an empty info give "Main St 12".
								   PclIDs = s.Select(ii => Convert.ToInt64(ii[1])).OrderBy(ii => ii).ToArray(),
								   Parcels = s.Select(i => new Parcel()
								   {
									   PclID = Convert.ToInt64(i["parcelnr"]),
									   CODAmount = Convert.ToDecimal(i["cod"]),
									   CODCurr = Convert.ToDecimal(i["cod"]) > Decimal.Zero ? Convert.ToString(i["curr"]) : null,
									   CODRef = Convert.ToDecimal(i["cod"]) > Decimal.Zero ? BRIRODOR.Utility.SerializationUtility.CleanInvalidXmlChars(Convert.ToString(i["codref"])) : null,
									   Content = BRIRODOR.Utility.SerializationUtility.CleanInvalidXmlChars(Convert.ToString(i["info"])),
									   ClientRef = BRIRODOR.Utility.SerializationUtility.CleanInvalidXmlChars(Convert.ToString(i["clientref"])),
									   Services = hasXS && svcData.Keys.Contains(Convert.ToInt64(i["parcelnr"])) ? svcData[Convert.ToInt64(i["parcelnr"])].Where(xs => xs.Code == "XS").ToArray() : null
								   }).ToArray(),
								   PCount = pCount,
								   SenderID = r["clientnr"] == DBNull.Value || Convert.ToString(r["clientnr"]).Trim().Length == 0 ? 0 : Convert.ToInt32(r["clientnr"]),
								   ExpSenderID = r["iclientnr"] == DBNull.Value || Convert.ToString(r["iclientnr"]).Trim().Length == 0 ? 0 : Convert.ToInt32(r["iclientnr"]),
								   ClientRef = BRIRODOR.Utility.SerializationUtility.CleanInvalidXmlChars(Convert.ToString(r["clientref"])),
								   Content = BRIRODOR.Utility.SerializationUtility.CleanInvalidXmlChars(Convert.ToString(r["info"])),
								   Depo = Convert.ToString(r["depo"]),
								   SortingInfo = Convert.ToString(r["sortinginfo"]),
								   B2C = r["b2c"] != DBNull.Value && Convert.ToBoolean(r["b2c"]),
								   Driver = Convert.ToString(r["driver"]),
								   PickupDate = DateTime.ParseExact(Convert.ToString(r["imported"]).Substring(0, 10), "yyyy.MM.dd", CultureInfo.InvariantCulture),
								   From = new Customer()
								   {
									   Name = BRIRODOR.Utility.SerializationUtility.CleanInvalidXmlChars(Convert.ToString(r["from_name"])),
									   Address = BRIRODOR.Utility.SerializationUtility.CleanInvalidXmlChars(string.Format("{0} {1} {2}", r["from_address"], r["from_housenumber"], r["from_housenumberinfo"]).Trim()),
									   StreetName = fullAddressInFrom || !mdlMain.GEORouting_Enabled ? null : BRIRODOR.Utility.SerializationUtility.CleanInvalidXmlChars(Convert.ToString(r["from_address"])),
									   HouseNumber = !fullAddressInFrom && mdlMain.GEORouting_Enabled && r["from_housenumber"] != DBNull.Value ? Convert.ToInt32(r["from_housenumber"]) : (int?) null,
									   HouseNumberInfo = fullAddressInFrom || !mdlMain.GEORouting_Enabled ? null : BRIRODOR.Utility.SerializationUtility.CleanInvalidXmlChars(Convert.ToString(r["from_housenumberinfo"])),
									   ZipCode = BRIRODOR.Utility.SerializationUtility.CleanInvalidXmlChars(Convert.ToString(r["from_zip"])),
									   City = BRIRODOR.Utility.SerializationUtility.CleanInvalidXmlChars(Convert.ToString(r["from_city"])),
									   CtrCode = BRIRODOR.Utility.SerializationUtility.CleanInvalidXmlChars(Convert.ToString(r["from_ctr"])),
									   ContactName = BRIRODOR.Utility.SerializationUtility.CleanInvalidXmlChars(Convert.ToString(r["from_contact"])),
									   ContactPhone = BRIRODOR.Utility.SerializationUtility.CleanInvalidXmlChars(Convert.ToString(r["from_phone"])),
									   EmailAddress = BRIRODOR.Utility.SerializationUtility.CleanInvalidXmlChars(Convert.ToString(r["from_email"]))
								   },
								   To = new Customer()
								   {
									   Name = BRIRODOR.Utility.SerializationUtility.CleanInvalidXmlChars(Convert.ToString(r["to_name"])),
									   Address = BRIRODOR.Utility.SerializationUtility.CleanInvalidXmlChars(string.Format("{0} {1} {2}", r["to_address"], r["to_housenumber"], r["to_housenumberinfo"]).Trim()),
									   StreetName = fullAddressInTo || !mdlMain.GEORouting_Enabled ? null : BRIRODOR.Utility.SerializationUtility.CleanInvalidXmlChars(Convert.ToString(r["to_address"])),
									   HouseNumber = !fullAddressInTo && mdlMain.GEORouting_Enabled && r["to_housenumber"] != DBNull.Value ? Convert.ToInt32(r["to_housenumber"]) : (int?) null,
									   HouseNumberInfo = fullAddressInTo || !mdlMain.GEORouting_Enabled ? null : BRIRODOR.Utility.SerializationUtility.CleanInvalidXmlChars(Convert.ToString(r["to_housenumberinfo"])),
									   ZipCode = BRIRODOR.Utility.SerializationUtility.CleanInvalidXmlChars(Convert.ToString(r["to_zip"])),
									   City = BRIRODOR.Utility.SerializationUtility.CleanInvalidXmlChars(Convert.ToString(r["to_city"])),
									   CtrCode = BRIRODOR.Utility.SerializationUtility.CleanInvalidXmlChars(Convert.ToString(r["to_ctr"])),
									   ContactName = BRIRODOR.Utility.SerializationUtility.CleanInvalidXmlChars(Convert.ToString(r["to_contact"])),
									   ContactPhone = BRIRODOR.Utility.SerializationUtility.CleanInvalidXmlChars(Convert.ToString(r["to_phone"])),
									   EmailAddress = BRIRODOR.Utility.SerializationUtility.CleanInvalidXmlChars(Convert.ToString(r["email"])),
									   MobilePhone = BRIRODOR.Utility.SerializationUtility.CleanInvalidXmlChars(Convert.ToString(r["smsnr"]))
								   },
								   Services = hasXS ? services.Where(xs => xs.Code != "XS").ToArray() : services
							   }
							   let dataDstCtrCode = this.getDataDstCtrCode(hasCod, hasPSS, shipment.SenderID, shipment.ExpSenderID, shipment.To.CtrCode)
							   group shipment by dataDstCtrCode;
					// Replaces SelectedParcels with every returned parcelnr, including rows in
					// shipments the readiness filter dropped.
					this.SelectedParcels = dtParcelData.AsEnumerable().Select<DataRow, long>(r => Convert.ToInt64(r[1])).ToArray<long>();
					return list.ToDictionary<IGrouping<string, Shipment>, string, Shipment[]>(k => k.Key, v => v.ToArray<Shipment>());
				}
			}
			return null;
		}

		/// <summary>
		/// A blank clientnr becomes SenderID 0, so CnrToCtrCode is then called with "0".
		/// </summary>
		private string getDataDstCtrCode(bool hasCOD, bool hasPSS, int? clientNr, int? iClientNr, string toCtrCode)
		{
			string a = clientNr.HasValue ? mdlMain.CnrToCtrCode(clientNr.Value.ToString()) : null;
			string str = iClientNr.HasValue ? mdlMain.CnrToCtrCode(iClientNr.Value.ToString()) : null;
			// The country code of iclientnr is used only for COD shipments without P&S or P&R
			// services, and only when it equals the recipient's country. Otherwise the clientnr's
			// code is returned.
			if (!hasPSS && hasCOD && (str != null && str == toCtrCode))
				return str;
			return a;
		}

		public string getParcelDataSql()
		{
			return string.Format(ParcelDataCollector.BASE_COL_SQL, string.Join(",", ParcelDataCollector.sqlFields), this.whereSql);
		}

		private string whereSql
		{
			get
			{
				switch (this.currentCType)
				{
					case CollectionType.Regular:
						return "(printed<>'' AND NOT (printed IS NULL)) AND (datasent='' OR datasent IS NULL)";
					case CollectionType.Today:
						return string.Format("substring(printed,1,10)='{0:yyyy.MM.dd}'", DateTime.Now);
					case CollectionType.Selected:
						// Each parcel number is zero-padded to 11 digits and quoted, so 123
						// becomes '00000000123'.
						return string.Format("firstpnr IN (SELECT firstpnr FROM parcels WHERE parcelnr IN ({0}))", string.Join(",", this.SelectedParcels.Select<long, string>(i => string.Format("'{0:00000000000}'", i)).ToArray<string>()));
					default:
						// Reached only for a value outside the three enum members.
						throw new NotSupportedException();
				}
			}
		}

		/// <summary>
		/// Returns services per parcelnr, or null if either query fails. Only services with
		/// serviceid above 1 are read.
		/// </summary>
		private SafeDictionary<long, DTU.Service[]> getServiceData(SafeDictionary<long, string> idsData)
		{
			SafeDictionary<long, string> smsToSend = this.getSMSToSend();
			// A null result means the SMS query failed, and this is passed on so GetData returns
			// null.
			if (smsToSend == null)
				return null;
			using (DataTable dtData = mdlMain.GetDBData(string.Format("SELECT parcelnr, serviceid, info FROM services WHERE parcelnr IN (SELECT parcelnr FROM parcels WHERE (deleted='' OR deleted IS NULL) AND {0}) AND serviceid>1", this.whereSql), true, null, true, false))
			{
				if (dtData == null)
					return null;
				SafeDictionary<long, DTU.Service[]> result = (from r in dtData.AsEnumerable()
															 let i = new { PclID = Convert.ToInt64(r[0]), SvID = Convert.ToInt32(r[1]), SvInfo = Convert.ToString(r[2]) }
															 let svItem = this.getSvData(i.SvID, i.SvInfo, idsData[i.PclID], smsToSend[i.PclID])
															 where svItem != null
															 group svItem by i.PclID)
						.ToSafeDictionary<IGrouping<long, DTU.Service>, long, DTU.Service[]>(k => k.Key, v => v.ToArray<DTU.Service>());
                // With no services, there is nothing for SMS texts to attach to.
                if (result.Count == 0)
					return result;
                // Adds each pending SMS text as an SMSText info to that parcel's SM1 service.
                // Parcels without an SM1 service are skipped.
                smsToSend.ToList<KeyValuePair<long, string>>().ForEach(k =>
                {
                    Service[] servicesDatas = result[k.Key];
                    if (servicesDatas == null)
                        return;
                    Service sm1Service = servicesDatas.FirstOrDefault<Service>(i => i.Code == "SM1");
                    if (sm1Service == null)
                        return;
                    sm1Service.Info = sm1Service.Info.Union<ServiceInfo>( new[] { new ServiceInfo() { InfoType = ServiceInfoType.SMSText, InfoData = k.Value } }).ToArray<ServiceInfo>();
                });
					
				return result;
			}
		}

		/// <summary>
		/// Maps one services row to a Service, or returns null if it cannot be mapped. An IDS or DS
		/// service without a matchcode falls through to the plain mapping below.
		/// </summary>
		private Service getSvData(int svID, string svInfo, string idsInfo, string smsText)
		{
			BRIRODOR.Services.servicesItem svc;
			// Names_D translates the numeric service id into a service item whose GLOID decides
			// the output code.
			if (!BRIRODOR.Services.ServicesUtil.Instance.Data.Names_D.TryGetValue(svID, out svc))
				return null;
			if (svc.GLOID == "SMS" && !string.IsNullOrEmpty(smsText))
				return this.getOneSvData(svc.GLOID, ServiceInfoType.ServiceCode, svInfo, new ServiceInfo[1]
				{
					this.getOneSvInfo(ServiceInfoType.SMSText, smsText)
				});
			if (svc.GLOID == "IDS" || svc.GLOID == "DS")
			{
				if (!string.IsNullOrEmpty(idsInfo))
					return this.getOneSvData(svc.GLOID, ServiceInfoType.ServiceCode, svInfo, new ServiceInfo[1]
					{
						this.getOneSvInfo(ServiceInfoType.ExtraCover, idsInfo)
					});
			}
			// Codes not starting with '#' go out unchanged. Codes starting with '#' are only
			// handled by the cases below, and any other one yields null.
			if (!svc.GLOID.StartsWith("#"))
				return this.getOneSvData(svc.GLOID, svInfo);
			if (svc.GLOID == "#PSS")
				return this.getOneSvData("P&S", svInfo);
			if (svc.GLOID == "#PRS")
				return this.getOneSvData("P&R", svInfo);
			// svInfo "A|B" yields code A with info B. A value with no pipe, or with more than one,
			// yields its first part as the code with null info.
			if (svc.GLOID == "#INS" && !string.IsNullOrEmpty(svInfo))
			{
				string[] strArray = svInfo.Split('|');
				if (strArray.Length == 2)
					return this.getOneSvData(strArray[0], strArray[1]);
				return this.getOneSvData(strArray[0], null);
			}
			return null;
		}

		/// <summary>
		/// Today mode gets an empty map rather than null, so services still load without SMS texts.
		/// A null return means the query failed.
		/// </summary>
		private SafeDictionary<long, string> getSMSToSend()
		{
			string sSql;
			// In Regular mode only texts marked sendasap=1 are read. In Selected mode every text
			// for the chosen parcels is read, with the same 11-digit padding as whereSql.
			if (this.currentCType == CollectionType.Regular)
				sSql = string.Format("SELECT parcelnr, smstext FROM smsdata WHERE sendasap=1 AND parcelnr IN (SELECT parcelnr FROM parcels WHERE (deleted='' OR deleted IS NULL) AND {0})", this.whereSql);
			else if (this.currentCType == CollectionType.Selected)
				sSql = string.Format("SELECT parcelnr, smstext FROM smsdata WHERE parcelnr IN ({0})", string.Join(",", this.SelectedParcels.Select<long, string>(i => string.Format("'{0:D11}'", i)).ToArray<string>()));
			else
				return new SafeDictionary<long, string>();
            using (DataTable dtData = mdlMain.GetDBData(sSql, true, null, true, false))
			{
				if (dtData == null)
					return null;
				// Key is parcelnr and value is smstext.
				return dtData.AsEnumerable().ToSafeDictionary<DataRow, long, string>(k => Convert.ToInt64(k[0]), v => Convert.ToString(v[1]));
			}
		}

		private Service getOneSvData(string svCode, string svInfo)
		{
			return this.getOneSvData(svCode, ServiceInfoType.ServiceCode, svInfo, new ServiceInfo[0]);
		}

		/// <summary>
		/// The extra infos come first, followed by the ServiceCode-type info built from svInfo.
		/// addInfo is null only if a caller passes null explicitly.
		/// </summary>
		private Service getOneSvData(string svCode, ServiceInfoType infoType, string svInfo, params ServiceInfo[] addInfo)
		{
			ServiceInfo[] info;
			if (addInfo != null)
				info = addInfo.Union<ServiceInfo>( new[] { getOneSvInfo(infoType, svInfo) }).ToArray<ServiceInfo>();
			else
				info = new[] { getOneSvInfo(infoType, svInfo) };
				
			return new Service()
			{
				Code = svCode,
				Info = info
			};
		}

		private ServiceInfo getOneSvInfo(ServiceInfoType infoType, string svInfo)
		{
			return new ServiceInfo()
			{
				InfoType = infoType,
				InfoData = svInfo
			};
		}
	}
}
