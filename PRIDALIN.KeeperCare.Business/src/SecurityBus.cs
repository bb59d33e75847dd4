/*
 * Authenticates a login against the shared Security table and turns the matching row into a
 * GenericPrincipal with roles. It reloads the data set, filters for an active row with the given
 * account and password, and then builds the role list from the value of the related
 * AttributeValues row.
 */
using System;
using System.Reflection;
using log4net;
using System.Collections.Generic;
using System.Data.SqlClient;
using System.Linq;
using System.Security.Principal;
using PRIDALIN.KeeperCare.Domain;

namespace PRIDALIN.KeeperCare.Business
{
    /// <summary>
    /// SecurityBus Class file
    /// </summary>
    public class SecurityBus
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
        /// Gets the generic principal for an authenticated user
        /// </summary>
        /// <param name="account">Login account</param>
        /// <param name="password">Account password</param>
        /// <returns>Generic principal</returns>
        public GenericPrincipal GetPrincipal(string account, string password)
        {
            GenericPrincipal principal = null;
            // Fill_All is called on every login, before the filter runs, so the check runs against
            // the latest loaded data.
            this.pridalinDataSetSingleton.Fill_All();
            // Quotes are doubled so that the entered text stays inside the filter's string
            // literals. Whether matching ignores case follows the table's CaseSensitive setting.
            string filter = string.Format("Active = 1 AND Account = '{0}' AND Password = '{1}'", (account ?? string.Empty).Replace("'", "''"), (password ?? string.Empty).Replace("'", "''"));
            PRIDALINDataSet.SecurityRow[] rows = (PRIDALINDataSet.SecurityRow[])this.pridalinDataSetSingleton.PRIDALINDataSet.Security.Select(filter);

            GenericIdentity id = null;
            // Exactly one matching row is required. Zero or several matches return null.
            if (rows.Length == 1)
            {
                id = new GenericIdentity(rows[0].Account);
            }

            if (id != null)
            {
                List<string> roles = new List<string>();
                roles.Add("Reports");
                // String.Equals is exact and case sensitive. Any other value leaves just
                // "Reports", and "Administrator" also grants "Maintenance".
                if (rows[0].AttributeValuesRow.Value.Equals("Maintenance"))
                {
                    roles.Add("Maintenance");
                }
                if (rows[0].AttributeValuesRow.Value.Equals("Administrator"))
                {
                    roles.Add("Maintenance");
                    roles.Add("Administrator");
                }
                principal = new GenericPrincipal(id, roles.ToArray());
            }
            return principal;
        }
    }
}
