/*
 * Marker attribute with no members; because it has no access modifier, it is internal to its
 * assembly.
 */
using System;

namespace BRIRODOR.DalveTor.APIServiceData.Attributes {
  class IdAttribute : Attribute {
    public IdAttribute() {
    }
  }
}
