/*
 * Legacy wrapper around one DateTime, copied unchanged in both directions. The value's Kind
 * travels with the struct, so no time-zone conversion happens here. MapFromLatest needs a non-null
 * argument.
 */
using System;

namespace BRIRODOR.DalveTor.APIServiceData.APIDTOs.Legacy.Version20220706.LabelOperations {
  public class ServiceParameterDateTime {
    public ServiceParameterDateTime() { }
    public DateTime Value { get; set; }

    public ServiceData.APIDTOs.LabelOperations.ServiceParameterDateTime MapToLatest() {
      return new ServiceData.APIDTOs.LabelOperations.ServiceParameterDateTime {
        Value = this.Value,
      };
    }

    public static ServiceParameterDateTime MapFromLatest(ServiceData.APIDTOs.LabelOperations.ServiceParameterDateTime latestData) {
      return new ServiceParameterDateTime {
        Value = latestData.Value,
      };
    }
  }
}
