/*
 * Answers, and caches until Reset, whether the pnrange table holds any client number between
 * '100000001' and '109999999'.
 */
using System.Data;

namespace BRIRODOR.DB
{
    public class ParcelNumberRanges
    {


        #region PrivateMembers

        private static ParcelNumberRanges instance = null;
        private static object locker = new object();

        private bool? globalAllowed;

        #endregion PrivateMembers

        #region PrivateConstructors

        private ParcelNumberRanges()
        { }

        #endregion PrivateConstructors

        #region PublicMethods

        public static ParcelNumberRanges This
        {
            get
            {
                if (instance == null)
                    lock (locker)
                    {
                        if (instance == null)
                            instance = new ParcelNumberRanges();
                    }

                return instance;
            }
        }

        public bool GlobalAllowed
        {
            get 
            {
                // The first read runs the query and stores the result; a null table or no rows
                // gives false. Later reads reuse the stored value without touching the database
                // until Reset clears it.
                if (globalAllowed == null)
                    using (DataTable dt = mdlMain.GetDBData("SELECT clientnr FROM pnrange WHERE clientnr BETWEEN '100000001' AND '109999999'", false, null, true, false))
                        globalAllowed = dt != null && dt.Rows.Count > 0;

                return globalAllowed.Value;
            }
        }

        public void Reset()
        {
            globalAllowed = null;
        }


        #endregion PublicMethods
    }
}
