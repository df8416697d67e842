/*
 * Keeps per-country routing tables in memory, each mapping a zip code to a ToursData record, and
 * answers depot, driver and service questions from them. updateToursDatabase first reloads the
 * newest local tours_<country>_<version>.xml file for each country. It then asks one of two
 * sources for changes since that version: the web service or GEOTools. Each received set is
 * written to a new file, older files for that country are deleted, and the set is swapped into
 * toursData. Lookups cut the country code to two uppercase letters and strip spaces from the zip
 * code. A separate cached list from the database answers whether a client number is B2C.
 */
using System;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using System.Globalization;
using System.Threading;
using System.Windows.Forms;
using System.Data;
using BRIRODOR.DalveTor;
using BRIRODOR.DalveTor.ServiceData.ConnectAPIDTOs.MasterData;
using BRIRODOR.Update;
using BRIRODOR.Utility;
using BRIRODOR.WSC;

namespace BRIRODOR.Tours {
	public class ToursUtil {
		private static ToursUtil instance = null;
		private static object locker = new object();

		/// <summary>
		/// Versions are timestamp strings in yyyyMMddHHmmssfff form, so string.Compare orders them
		/// by time; the HU entry holds the version of the merged HU and SK set.
		/// </summary>
		private Dictionary<string, string> toursVersions = new Dictionary<string, string>();	// CounryCode -> Version

		private ToursUtil() {
			toursData = new Dictionary<string, Dictionary<string, ToursData>>();
			// Only these six codes are routed by IsServiceAvailable; any other code, including
			// restricted services, makes it throw.
			serviceFunctions = new Dictionary<string, Func<string, string, bool>>{
				{ "T09", IsT09Available },
				{ "T10", IsT10Available },
				{ "T12", IsT12Available },
				{ "SDS", IsSDSAvailable },
				{ "SAT", IsSATAvailable },
				{ "DPV", IsDPVMandatory }
			};
		}

		/// <summary>
		/// Double-checked locking: the second null test inside the lock stops two threads that both
		/// saw null from each building an instance.
		/// </summary>
		public static ToursUtil This {
			get {
				if (instance == null) {
					lock (locker) {
						if (instance == null) {
							instance = new ToursUtil();
						}
					}
				}
				return instance;
			}
		}

		/// <summary>
		/// Set at the end of every update run that gets past the source check: true only when at
		/// least one country table is loaded.
		/// </summary>
		public bool RoutingEnabled { get; set; }

		/// <summary>
		/// Request body for the light API; an empty lastupdate asks for the full data set instead
		/// of changes.
		/// </summary>
		private class update_req {
			public string lastupdate { get; set; }
		}
		private class update_resp {
			public string lastupdate { get; set; }
			public ToursData[] data { get; set; }
		}

		/// <summary>
		/// Older proxy variant: reads LocationList directly, combines depot number and hub sorting
		/// into Depo, lets a street without routing inherit the location's routing, and converts
		/// the range type by enum name.
		/// </summary>
		[Obsolete("This methode is obsolete. Use new owerloaded methode instead.", false)]
		private update_resp ParseGEOLocations(DalveTor.MasterDataServiceProxy.GetLocationsResponse GEOLocations) {
			if (GEOLocations == null || !GEOLocations.IsChanged || GEOLocations.LocationList == null || GEOLocations.LocationList.Count() == 0)
				return null;

			return new update_resp {
				lastupdate = GEOLocations.LastUpdateTime.ToString("yyyyMMddHHmmssfff"),
				data = GEOLocations.LocationList
					.Select(i => new ToursData {
						CountryCode = i.CountryIsoCode,
						ZipCode = i.ZipCode,
						Depo = i.Routing.DepotNumber + i.Routing.HubSortingInfo,
						DepotNumber = i.Routing.DepotNumber,
						HubSorting = i.Routing.HubSortingInfo,
						Driver = i.Routing.DepotSortingInfo,
						T09 = i.AllowedServiceList.Contains("T09"),
						T10 = i.AllowedServiceList.Contains("T10"),
						T12 = i.AllowedServiceList.Contains("T12"),
						SAT = i.AllowedServiceList.Contains("SAT"),
						SDS = i.AllowedServiceList.Contains("SDS"),
						DPV = i.MandatoryServiceList.Contains("DPV"),
						RSvc = i.HasRestrictedServices,
						Streets = i.StreetList == null || i.StreetList.Count() == 0 ? null : i.StreetList
							.Select(s => new Street {
								StreetName = s.StreetName,
								Depo = s.Routing == null ? i.Routing.DepotNumber + i.Routing.HubSortingInfo : s.Routing.DepotNumber + s.Routing.HubSortingInfo,
								DepotNumber = s.Routing == null ? i.Routing.DepotNumber : s.Routing.DepotNumber,
								HubSorting = s.Routing == null ? i.Routing.HubSortingInfo : s.Routing.HubSortingInfo,
								Driver = s.Routing == null ? i.Routing.DepotSortingInfo : s.Routing.DepotSortingInfo,
								HouseNumberRanges = s.HouseNumberRangeList == null || s.HouseNumberRangeList.Count() == 0 ? null : s.HouseNumberRangeList
									.Select(r => new HouseNumberRange {
										HouseNumberRangeType = (BRIRODOR.DalveTor.ServiceData.ConnectAPIDTOs.MasterData.HouseNumberRangeType)Enum.Parse(typeof(BRIRODOR.DalveTor.ServiceData.ConnectAPIDTOs.MasterData.HouseNumberRangeType), r.HouseNumberRangeType.ToString()),
										From = r.From,
										To = r.To,
										Depo = r.Routing.DepotNumber + r.Routing.HubSortingInfo,
										DepotNumber = r.Routing.DepotNumber,
										HubSorting = r.Routing.HubSortingInfo,
										Driver = r.Routing.DepotSortingInfo
									})
									.ToArray()
							})
							.ToArray()
					})
					.ToArray()
			};
		}

		/// <summary>
		/// Returns null when the response is missing, reports no change, or has no data; the HU
		/// merge then falls back to stored records. Data is compressed JSON, decoded to Location[].
		/// Depo is the depot short code followed by hub sorting, e.g. "12" and "A" give "12A".
		/// Missing hub sorting or driver values become "".
		/// </summary>
		private update_resp ParseGEOLocations(DalveTor.ConnectServiceProxy.GetLocationsResponse GEOLocations) {
			if (GEOLocations == null || !GEOLocations.IsChanged || GEOLocations.Data == null || GEOLocations.Data.Count() == 0)
				return null;

			return new update_resp {
				lastupdate = GEOLocations.LastUpdateTime.ToString("yyyyMMddHHmmssfff"),
				data = GEOLocations.Data
					.DeCompressJson<Location[]>()
					.Select(i => new ToursData {
						CountryCode = i.CountryIsoCode,
						ZipCode = i.ZipCode,
						Depo = GEOTools.GetDepotShortCode(i.Routing) + i.Routing?.HubSortingInfo,
						DepotNumber = GEOTools.GetDepotShortCode(i.Routing),
						HubSorting = i.Routing?.HubSortingInfo ?? "",
						Driver = i.Routing?.DepotSortingInfo ?? "",
						T09 = i.AllowedServiceList.Contains("T09"),
						T10 = i.AllowedServiceList.Contains("T10"),
						T12 = i.AllowedServiceList.Contains("T12"),
						SAT = i.AllowedServiceList.Contains("SAT"),
						SDS = i.AllowedServiceList.Contains("SDS"),
						DPV = i.MandatoryServiceList.Contains("DPV"),
						RSvc = i.HasRestrictedServices,
						Streets = i.StreetList == null || i.StreetList.Count() == 0 ? null : i.StreetList
							.Select(s => new Street {
								StreetName = s.StreetName,
								Depo = s.Routing == null ? GEOTools.GetDepotShortCode(i.Routing) + i.Routing?.HubSortingInfo : GEOTools.GetDepotShortCode(s.Routing) + s.Routing?.HubSortingInfo,
								DepotNumber = s.Routing == null ? GEOTools.GetDepotShortCode(i.Routing) : GEOTools.GetDepotShortCode(s.Routing),
								HubSorting = s.Routing == null ? i.Routing?.HubSortingInfo ?? "" : s.Routing?.HubSortingInfo ?? "",
								Driver = s.Routing == null ? i.Routing?.DepotSortingInfo ?? "" : s.Routing?.DepotSortingInfo ?? "",
								HouseNumberRanges = s.HouseNumberRangeList == null || s.HouseNumberRangeList.Count() == 0 ? null : s.HouseNumberRangeList
									.Select(r => new HouseNumberRange {
										HouseNumberRangeType = r.HouseNumberRangeType,
										From = r.From,
										To = r.To,
										Depo = GEOTools.GetDepotShortCode(r.Routing) + r.Routing.HubSortingInfo,
										DepotNumber = GEOTools.GetDepotShortCode(r.Routing),
										HubSorting = r.Routing.HubSortingInfo ?? "",
										Driver = r.Routing.DepotSortingInfo ?? ""
									})
									.ToArray()
							})
							.ToArray()
					})
					.ToArray()
			};
		}

		/// <summary>
		/// Runs the update on a thread-pool thread; updateToursDatabase catches its own exceptions,
		/// so none escape onto the pool.
		/// </summary>
		public void UpdateToursDatabase_Async() {
			ThreadPool.QueueUserWorkItem(new WaitCallback(this.updateToursDatabase));
		}

		public void UpdateToursDatabase() {
			updateToursDatabase(null);
		}

		public void updateToursDatabase(object state) {
			try {
				var localToursVersions = Directory.GetFiles(Application.StartupPath, "tours_*.xml");
				// v1 is the source used by the last run and v2 the source for this run: "1" for
				// GEOTools and "0" for the light API. When IsDalveTorApi gives no answer, v2 keeps
				// v1.
				var v1 = mdlXml.GetXmlAttr("Update", "LastToursDataSource", "", "0");
				var useDalveTor = WSC.PHPWebService.IsDalveTorApi();
				var v2 = !useDalveTor.HasValue ? v1 : useDalveTor.Value ? "1" : "0";
				// The test environment always uses the GEOTools path and says so in a message box.
				if (Updater.GetUpdateType() == UpdateType.Test) {
					v2 = "1";// для тестовой системы принудительно назначим не DalveTor, а доработанный ConnectServiceProxy/GetLocationsCompressed
					MessageBox.Show("GEO Routing ACTIVE in TEST environment");
				}
				mdlMain.GEORouting_Enabled = (v2 == "1");
				// Without an answer on the source, only the GEO routing flag is updated; no files
				// are loaded or requested.
				if (!useDalveTor.HasValue)
					return;
				Dictionary<string, string> tvData;
				// Local files are reused only when the source has not changed since the last run.
				// After a switch, tvData stays empty, so every country is requested from scratch.
				if (localToursVersions.Length > 0 && v1 == v2) {
					// Groups files by the uppercased country part of the name and picks the
					// highest version. For example, tours_hu_100 and tours_HU_200 give HU with
					// version 200, and a name without a version part gives "".
					var latestFiles = Directory.GetFiles(Application.StartupPath, "tours_*.xml")
						.Select(file => new {file, fileNameParts = Path.GetFileNameWithoutExtension(file).Split('_') })
						.Select(a => new { a, item = new { CtrCode = a.fileNameParts[1].ToUpper(), Version = a.fileNameParts.Length > 2 ? a.fileNameParts[2] : "", File = a.file } })
						.GroupBy(a => a.item.CtrCode, a => a.item)
						.Select(byCtrCode => new {
							byCtrCode,
							firstByCtrCode = byCtrCode.OrderBy(i => i.Version).Last()
						})
						.Select(a => new { CtrCode = a.byCtrCode.Key, a.firstByCtrCode.Version, a.firstByCtrCode.File });

					// Because of the && short-circuit, a file is loaded only when it is newer than
					// the version already in memory. The version is recorded only when loading
					// succeeds.
					latestFiles
						.Where(i => (!toursVersions.ContainsKey(i.CtrCode) || string.Compare(i.Version, toursVersions[i.CtrCode]) > 0) && loadToursFile(i.File))
						.ToList().ForEach(i => toursVersions[i.CtrCode] = i.Version);

					// tvData takes the newest local version for every country, including those
					// skipped above because memory was already current.
					tvData = latestFiles
						.ToDictionary(k => k.CtrCode, v => v.Version);
				} else {
					tvData = new Dictionary<string, string>();
				}

				// light API
				if (v2 == "0") {
					var wsc = new JS_WSC();
					wsc.ErrorOccured += this.wsc_ErrorOccured;

					// A stored version is sent only if its file still exists; otherwise ""
					// requests the full set. A country is swapped in only when the call succeeded,
					// returned data, and the file was written.
					getCtrCodes()
						.Select(ctrCode => new {
							ctrCode,
							version = tvData.ContainsKey(ctrCode) && File.Exists(Path.Combine(Application.StartupPath, string.Format("tours_{0}_{1}.xml", ctrCode, tvData[ctrCode])))	// pridal som podmienku kvôli update na verziu 1.0.4.xx
								? tvData[ctrCode]
								: ""
						})
						.Select(a => new { a, updateResult = wsc.GetData<update_resp, update_req>(a.ctrCode, "cities", "getToursDB", new update_req { lastupdate = a.version }) })
						.Where(a => a.updateResult != null && a.updateResult.status && a.updateResult.data != null && storeToFile(a.a.ctrCode, a.updateResult.data.data, a.updateResult.data.lastupdate))
						.Select(a => new {
							a.a.ctrCode,
							a.updateResult.data.lastupdate,
							toursData = formatToursData(a.updateResult.data.data)
						})
						.ToList()
						.ForEach(i => {
							// Swapping the table and recording the version together lets a later
							// run skip files that are not newer.
							replaceTables(i.toursData);
							toursVersions[i.ctrCode] = i.lastupdate;
						});
				} else {
					// An empty version becomes 1900-01-01, so everything is fetched. For HU, SK is
					// fetched too, and both parsed sets are united into one HU file. A side
					// reported unchanged contributes its stored records. The merged version is the
					// greater of the two lastupdate values, and a null value compares below any
					// string. The result is kept only if at least one side changed and the file
					// was written.
					getCtrCodes()
						.Select(ctrCode => new {
							ctrCode,
							version = tvData.ContainsKey(ctrCode) && File.Exists(Path.Combine(Application.StartupPath, string.Format("tours_{0}_{1}.xml", ctrCode, tvData[ctrCode])))	// pridal som podmienku kvôli update na verziu 1.0.4.xx
								? tvData[ctrCode]
								: ""
						})
						.Select(a => new { a, versionTime = a.version == "" ? new DateTime(1900, 01, 01) : DateTime.ParseExact(a.version, "yyyyMMddHHmmssfff", CultureInfo.InvariantCulture) })
						.Select(a => new { a, geoResponse = GEOTools.GetLocationsCompressed(a.a.ctrCode, a.versionTime) })	// novy proxy (in extended light - API C_connection) nechava ulozit si oproti povodnej lokalnej verzii do kompresovaneho formatu
						// zvlastne ziadania pre osetrenie SK konverzie
						.Select(a => new { a, geoResponse_SK = a.a.a.ctrCode == "HU" ? GEOTools.GetLocationsCompressed("SK", a.a.versionTime) : null })
						// dekompresia a parse
						.Select(a => new { a, updateResult = ParseGEOLocations(a.a.geoResponse) })
						.Select(a => new { a, updateResult_SK = a.a.a.a.a.ctrCode == "HU" ? ParseGEOLocations(a.a.geoResponse_SK) : null })
						.Select(a => new { a, toursData = a.a.a.a.a.a.ctrCode == "HU"                                                                               // konverzia objektu pre zlozenie tabulky TOUR pre HU je trochu odlisna a je treba zlucit dohromady pCtrCode=SK a pCtrCode=HU
							? (a.a.updateResult?.data ?? storedRecords("HU", a.a.a.a.a.a.version)).Union(a.updateResult_SK?.data ?? storedRecords("SK", a.a.a.a.a.a.version)).ToArray()
							: a.a.updateResult?.data
						})
						// zvlastna konverzia zmien a aktualizacia pozostatkov starych tour tabuliek
						.Select(a => new { a, lastUpdate = a.a.a.a.a.a.a.ctrCode == "HU"                                                                      // verziu je treba zjednotit, aby tour tabulky boli zladene
							? ( string.Compare(a.a.a.updateResult?.lastupdate, a.a.updateResult_SK?.lastupdate) > 0 ? a.a.a.updateResult?.lastupdate : a.a.updateResult_SK?.lastupdate )	// returns >0 if strA was greater, <0 if strB was greater, 0 if both strings were equal or both were null
							: a.a.a.updateResult?.lastupdate
						})
						.Where(a => (a.a.a.a.updateResult != null || a.a.a.updateResult_SK != null) && storeToFile(a.a.a.a.a.a.a.a.ctrCode, a.a.toursData, a.lastUpdate))
						.Select(a => new {
							ctrCode = a.a.a.a.a.a.a.a.ctrCode,
							lastUpdate = a.lastUpdate,
							toursData = formatToursData(a.a.toursData)
						})
						.ToList()
						.ForEach(i => {
							// The HU entry carries HU and SK records, because formatToursData
							// groups them into separate country tables under their own codes.
							replaceTables(i.toursData);
							toursVersions[i.ctrCode] = i.lastUpdate;
						});
				}
				RoutingEnabled = toursData.Count > 0;
				// Stored so that the next run's v1 == v2 test can tell whether the source
				// switched.
				mdlXml.SetXmlAttr("Update", "LastToursDataSource", v2, "");
			} catch (Exception x) {
				// Any failure is shown and logged; countries already swapped in during this run
				// stay in place.
				wsc_ErrorOccured(null, x);
			}
		}

		/// <summary>
		/// Maps each client number to its country code and turns SK into HU, because SK data is
		/// fetched with HU. Duplicates collapse to one code, and with no clients the list is just
		/// HU.
		/// </summary>
		private string[] getCtrCodes() {
			var ret = mdlMain.GetClientNrs()
				.Select(clientNr => new { clientNr, ctrCode_pre = mdlMain.CnrToCtrCode(clientNr) })
				.Select(a => new {
					a,
					ctrCode = (a.ctrCode_pre == "SK" ? "HU" : a.ctrCode_pre.ToUpper())
				})
				.GroupBy(a => a.ctrCode, a => a.ctrCode)
				.Select(byCtrCode => byCtrCode.Key)
				.ToArray();

			if (ret.Length == 0)
				return new string[] { "HU" };
			return ret;
		}

		private void wsc_ErrorOccured(PHPWebService sender, Exception ex) {
			MessageBox.Show(ex.ToString());
			Log.This.LogError("ToursUpdate", ex.ToString());
		}

		/// <summary>
		/// Writes tours_&lt;country&gt;_&lt;version&gt;.xml, then deletes every other file in the
		/// folder matching tours_&lt;country&gt;*.xml. A failed delete is ignored, and the
		/// serializer's result is returned.
		/// </summary>
		private bool storeToFile(string ctrCode, ToursData[] data, string version) {
			try {
				string newToursFile = Path.Combine(Application.StartupPath, string.Format("tours_{0}_{1}.xml", ctrCode, version));
				var ret = SerializationUtility.Serialize(new tours { Tours = data }, newToursFile);

				Directory.GetFiles(Application.StartupPath, string.Format("tours_{0}*.xml", ctrCode))
					.Where(i => i != newToursFile)
					.ToList()
					.ForEach(i => {
						try {
							// Clearing attributes first lets File.Delete remove a read-only file.
							File.SetAttributes(i, FileAttributes.Normal);
							File.Delete(i);
						} catch { }
					});

				return ret;
			} catch (Exception x) {
				MessageBox.Show(string.Format("Unable to store received data!\r\n{0}", x), "Error", MessageBoxButtons.OK, MessageBoxIcon.Error);
				// Returning false makes the caller skip the table swap and the version update for
				// that country.
				return false;
			}
		}
		/// <summary>
		/// Returns false when the file cannot be deserialized, leaving toursData unchanged.
		/// </summary>
		private bool loadToursFile(string file) {
			var tours = SerializationUtility.DeSerialize<global::tours>(file);
			if (tours == null)
				return false;

			var byCtrCode = formatToursData(tours.Tours);
			replaceTables(byCtrCode);

			return true;
		}

		/// <summary>
		/// Builds a new dictionary and assigns it at the end, so lookups see either the old or the
		/// new object and never one being filled. Countries in byCtrCode are replaced whole, and
		/// the rest are kept. For example, {HU, CZ} plus a new {HU, SK} gives {new HU, CZ, SK}.
		/// </summary>
		private void replaceTables(Dictionary<string, Dictionary<string, ToursData>> byCtrCode) {
			var updated = new Dictionary<string, Dictionary<string, ToursData>>(toursData);
			byCtrCode.Keys.ToList().ForEach(ctrCode => updated[ctrCode] = byCtrCode[ctrCode]);
			toursData = updated;
		}

		/// <summary>
		/// A country the server reports unchanged keeps the records of the stored version; a request
		/// from scratch (no version) has none.
		/// </summary>
		private ToursData[] storedRecords(string ctrCode, string version) {
			Dictionary<string, ToursData> byCountry;
			// The in-memory table is what the earlier file load or update of this run left for
			// that country.
			return version != "" && toursData.TryGetValue(ctrCode, out byCountry) ? byCountry.Values.ToArray() : new ToursData[0];
		}

		/// <summary>
		/// Drops records lacking a zip or country code, then groups by country and by zip. If
		/// several records share a zip, the first one in input order is kept.
		/// </summary>
		private Dictionary<string, Dictionary<string, ToursData>> formatToursData(ToursData[] records) {
			return records
				.Where(oneTour => oneTour.ZipCode != null && oneTour.CountryCode != null)
				.GroupBy(oneTour => oneTour.CountryCode)
				.Select(byCountry => new KeyValuePair<string, Dictionary<string, ToursData>>(
					byCountry.Key,
					byCountry.GroupBy(record => record.ZipCode)
					.Select(zipGroup => new KeyValuePair<string, ToursData>(zipGroup.Key, zipGroup.First()))
					.ToDictionary(key => key.Key, value => value.Value)
				))
				.ToDictionary(key => key.Key, value => value.Value);
		}

		/// <summary>
		/// Returns whatever entry the country's dictionary enumerates first; this is not chosen by
		/// zip order.
		/// </summary>
		public ToursData GetFirstRecord(string ctrCode) {
			ToursData ret;

			if (ctrCode == null || ctrCode.Trim().Length < 2)
				return null;
			if (ctrCode.Length > 2)
				ctrCode = ctrCode.Substring(0, 2);
			Dictionary<string, ToursData> byCountry;
			if (!toursData.TryGetValue(ctrCode.ToUpper(), out byCountry) || byCountry.Count == 0)
				return null;

			ret = byCountry.First().Value;

			return ret;
		}

		/// <summary>
		/// Unlike the other lookups, a one-letter code passes the check and is simply looked up.
		/// </summary>
		public bool CountryExists(string ctrCode) {
			if (ctrCode == null || ctrCode.Trim().Length == 0)
				return false;

			if (ctrCode.Length > 2)
				ctrCode = ctrCode.Substring(0, 2);
			return toursData.ContainsKey(ctrCode.ToUpper());
		}

		/// <summary>
		/// Country codes longer than two letters are cut, e.g. "HUN" becomes "HU". Spaces are
		/// removed from the zip code, e.g. "12 34" becomes "1234". The zip is otherwise matched
		/// exactly as stored.
		/// </summary>
		public bool RecordExists(string ctrCode, string zipCode) {
			Dictionary<string, ToursData> byCountry;

			if (ctrCode == null || ctrCode.Trim().Length < 2 || zipCode == null || zipCode.Trim().Length == 0)
				return false;

			if (ctrCode.Length > 2)
				ctrCode = ctrCode.Substring(0, 2);
			if (!toursData.TryGetValue(ctrCode.ToUpper(), out byCountry))
				return false;

			return byCountry.ContainsKey(zipCode.Replace(" ", ""));
		}

		/// <summary>
		/// Uses the same normalization as RecordExists, and returns null for bad input, an unknown
		/// country, or an unknown zip.
		/// </summary>
		public ToursData GetRecord(string ctrCode, string zipCode) {
			Dictionary<string, ToursData> byCountry;
			ToursData ret;

			if (ctrCode == null || ctrCode.Trim().Length < 2 || zipCode == null || zipCode.Trim().Length == 0)
				return null;

			if (ctrCode.Length > 2)
				ctrCode = ctrCode.Substring(0, 2);
			if (!toursData.TryGetValue(ctrCode.ToUpper(), out byCountry) || !byCountry.TryGetValue(zipCode.Replace(" ", ""), out ret))
				return null;

			return ret;
		}

		private Dictionary<string, Dictionary<string, ToursData>> toursData;
		private Dictionary<string, Func<string, string, bool>> serviceFunctions;

		/// <summary>
		/// Dispatches through serviceFunctions; a service code without an entry throws
		/// NotImplementedException rather than returning false.
		/// </summary>
		public bool IsServiceAvailable(string ctrCode, string zipCode, string svcCode) {
			Func<string, string, bool> isAvailable;
			if (serviceFunctions.TryGetValue(svcCode, out isAvailable)) {
				return isAvailable(ctrCode, zipCode);
			}
			throw new NotImplementedException(string.Format("Function for checking service {0} not implemented!", svcCode));
		}
		/// <summary>
		/// Each of these checks returns false when no record exists for the country and zip, so an
		/// unknown address never offers a service.
		/// </summary>
		public bool IsT09Available(string ctrCode, string zipCode) {
			ToursData record = GetRecord(ctrCode, zipCode);
			if (record == null)
				return false;
			return record.T09;
		}
		public bool IsT10Available(string ctrCode, string zipCode) {
			ToursData record = GetRecord(ctrCode, zipCode);
			if (record == null)
				return false;
			return record.T10;
		}
		public bool IsT12Available(string ctrCode, string zipCode) {
			ToursData record = GetRecord(ctrCode, zipCode);
			if (record == null)
				return false;
			return record.T12;
		}
		public bool IsSATAvailable(string ctrCode, string zipCode) {
			ToursData record = GetRecord(ctrCode, zipCode);
			if (record == null)
				return false;
			return record.SAT;
		}
		public bool IsSDSAvailable(string ctrCode, string zipCode) {
			ToursData record = GetRecord(ctrCode, zipCode);
			if (record == null)
				return false;
			return record.SDS;
		}
		public bool IsDPVMandatory(string ctrCode, string zipCode) {
			ToursData record = GetRecord(ctrCode, zipCode);
			if (record == null)
				return false;
			return record.DPV;
		}
		/// <summary>
		/// Has no entry in serviceFunctions, so it is reachable only by a direct call.
		/// </summary>
		public bool IsResrictedService(string ctrCode, string zipCode) {
			ToursData record = GetRecord(ctrCode, zipCode);
			if (record == null)
				return false;
			return record.RSvc;
		}


		/// <summary>
		/// Null means either not yet loaded or the last query returned no rows; in the latter case
		/// the query runs again on the next call.
		/// </summary>
		private List<int> b2cList = null;

		/// <summary>
		/// Resets B2C client list
		/// </summary>
		/// <remarks>
		/// Resets B2C client list in order to reload changed ranges.
		/// </remarks>
		public void ResetB2CList() {
			// The next IsB2C call then queries the pnrange table again.
			b2cList = null;
		}

		/// <summary>
		/// Checks if Client with given number is B2C
		/// </summary>
		/// <param name="clientNr">Client number</param>
		/// <returns>True if client is B2C else false otherwise</returns>
		public bool IsB2C(string clientNr) {
			// Loads the client numbers that have a b2c range once and caches them. A client number
			// that is not an integer is never B2C.
			int cid = 0;
			if (b2cList == null) {
				using (DataTable b2c = mdlMain.GetDBData("SELECT clientnr FROM pnrange WHERE b2c=1 GROUP BY clientnr", false, null, true, false)) {
					if (b2c != null && b2c.Rows.Count>0) {
						b2cList = new List<int>();
						foreach (DataRow dr in b2c.Rows) {
							// Each clientnr value is parsed as an int, matching the int.TryParse
							// of the argument below.
							b2cList.Add(int.Parse(dr["clientnr"].ToString()));
						}
					}
				}
			}
			if (b2cList == null)
				return false;
			if (!Int32.TryParse(clientNr, out cid))
				return false;
			return b2cList.Contains(cid);
		}

		/// <summary>
		/// Gives "C" for a B2C client and "B" otherwise, including unparsable numbers and an empty
		/// B2C list.
		/// </summary>
		public string GetB2CChar(string clientNr) {
			if (!IsB2C(clientNr))
				return "B";
			return "C";
		}
	}
}
