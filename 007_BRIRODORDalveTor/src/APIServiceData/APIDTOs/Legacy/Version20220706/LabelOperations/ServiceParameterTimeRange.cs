/*
 * Legacy time window of two DateTime values, copied unchanged in both directions. Nothing here
 * checks that TimeFrom comes before TimeTo, so a reversed or equal range passes through as given.
 * MapFromLatest needs a non-null argument; Service.MapFromLatest tests SDSParameter first.
 */
using System;

namespace BRIRODOR.DalveTor.APIServiceData.APIDTOs.Legacy.Version20220706.LabelOperations {
  public class ServiceParameterTimeRange {
    public ServiceParameterTimeRange() { }
    public DateTime TimeFrom { get; set; }
    public DateTime TimeTo { get; set; }

    public ServiceData.APIDTOs.LabelOperations.ServiceParameterTimeRange MapToLatest() {
      return new ServiceData.APIDTOs.LabelOperations.ServiceParameterTimeRange {
        TimeFrom = this.TimeFrom,
        TimeTo = this.TimeTo
      };
    }

    public static ServiceParameterTimeRange MapFromLatest(ServiceData.APIDTOs.LabelOperations.ServiceParameterTimeRange latestData) {
      return new ServiceParameterTimeRange {
        TimeFrom = latestData.TimeFrom,
        TimeTo = latestData.TimeTo
      };
    }
  }
}
