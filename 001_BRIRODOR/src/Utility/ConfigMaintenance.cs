/*
 * Provides two lazily created, process-wide ConfigMaintenance_Base objects, one over config.xml
 * and one over config.ext.xml. Each sits behind its own lock, so the two are built independently
 * on first access.
 */
namespace BRIRODOR.Utility
{
    public class ConfigMaintenance
    {
        /// <summary>
        /// The private constructor only blocks instantiation; the class exists to hold the static
        /// accessor.
        /// </summary>
        private ConfigMaintenance()
        {            
        }

        private static ConfigMaintenance_Base instance = null;
        private static object locker = new object();

        public static ConfigMaintenance_Base This
        {
            get
            {
                if(instance == null)
                {
                    lock(locker)
                    {
                        if (instance == null)
                        {
                            instance = new ConfigMaintenance_Base("config.xml");
                        }
                    }
                }

                return instance;
            }
        }        
    }

    public class ConfigMaintenance_Ext
    {
        private ConfigMaintenance_Ext()
        {
        }

        private static ConfigMaintenance_Base instance = null;
        private static object locker = new object();
        /// <summary>
        /// Same pattern as ConfigMaintenance.This, but it builds a separate instance over
        /// config.ext.xml.
        /// </summary>
        public static ConfigMaintenance_Base This
        {
            get
            {
                if (instance == null)
                {
                    lock (locker)
                    {
                        if (instance == null)
                        {
                            instance = new ConfigMaintenance_Base("config.ext.xml");
                        }
                    }
                }

                return instance;
            }
        }
    }
}
