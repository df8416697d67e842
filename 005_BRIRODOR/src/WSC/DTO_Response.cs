/*
 * Generic service reply: status flag, error code and text, typed payload.
 */
namespace BRIRODOR.WSC
{
    public class DTO_Response<T>
    {
        public bool status { get; set; }
        public int errorcode { get; set; }
        public string errordesc { get; set; }
        public T data { get; set; }
    }
}
