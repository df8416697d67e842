/*
 * Wraps one DeliveryManagerLoginErrorType value so it can be returned as an object.
 */
namespace BRIRODOR.DalveTor.ServiceData.APIDTOs.DeliveryManager
{
    public class DeliveryManagerLoginError
    {
        #region ctor

        public DeliveryManagerLoginError()
        { }

        #endregion // ctor

        #region Public API

        public DeliveryManagerLoginErrorType DeliveryManagerLoginErrorType { get; set; }

        #endregion // Public API
    }
}
