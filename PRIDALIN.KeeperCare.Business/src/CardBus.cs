using System.Reflection;
using log4net;
using System.Data.SqlClient;
using PRIDALIN.KeeperCare.Domain;

namespace PRIDALIN.KeeperCare.Business
{
    /// <summary>
    /// CardBus Class file
    /// </summary>
    public class CardBus
    {
        /// <summary>
        /// Gets Class specific log
        /// </summary>
        private readonly ILog log = LogManager.GetLogger(MethodBase.GetCurrentMethod().DeclaringType);

        /// <summary>
        /// Gets Database singleton
        /// </summary>
        private PRIDALINDataSetSingleton pridalinDataSetSingleton = PRIDALINDataSetSingleton.GetInstance();

        /// <summary>
        /// Verify Card
        /// </summary>
        /// <param name="ipStr">Client IP Information</param>
        /// <param name="id">Card ID</param>
        /// <returns>boolean: Card is Valid</returns>
        public bool IsCardValid(string ipStr, string id)
        {
            return this.pridalinDataSetSingleton.isCardValid(ipStr, id);
        }
        
        /// <summary>
        /// Verify PIN
        /// </summary>
        /// <param name="id">Card ID</param>
        /// <param name="pin">PIN</param>
        /// <returns>boolean: PIN is Valid</returns>
        public bool IsPINValid(string id, string pin)
        {
            if ((id != "" && id != null) && (pin != "" && pin != null))
            {
                return this.pridalinDataSetSingleton.IsPINValid(id, pin);
            }
            return false;
        }
    }
}
