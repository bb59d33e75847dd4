/*
 * Manages vending-machine records held in the PRIDALINDataSetSingleton dataset and in the SQL
 * Server database, and builds and parses the text messages exchanged with each machine. Setup
 * methods create or remove a machine's MachineSettings and MachineBins rows in the dataset and
 * save them through the singleton's Update_* calls; AddMachineBins also moves bins between the
 * Keeper and KribKeeper layouts when a machine's type changes. Lookups find a machine by number
 * through the Machines table or by IP address through the singleton, and several methods read
 * single 'Machine Setting' values straight from the database with parameterized queries.
 * GetConfiguration joins the Build_* parts into one CONFIGURE message, GetInventoryMsgs emits one
 * SET_INVENTORY line per bin, and ProcessAudit passes FILL and CYC audit lines to
 * MachineBinBus.SaveBin. Many public methods log exceptions and return a default instead of
 * throwing.
 */
using System;
using System.Collections.Generic;
using System.Configuration;
using System.Data;
using System.Data.SqlClient;
using System.Linq;
using System.Text;
using System.Reflection;
using PRIDALIN.KeeperCare.Domain;

namespace PRIDALIN.KeeperCare.Business
{
    /// <summary>
    /// Every dataset read and write goes through the pridalinDataSetSingleton field, and each
    /// method that changes a table follows up with an Update_* call on the singleton. Methods that
    /// query SQL directly open and close their own SqlConnection on each call.
    /// </summary>
    public class MachineBus
    {
        #region Members
        /// <summary>
        /// Logger named after the declaring type, found by reflection on the current method, so log
        /// lines from every instance carry the MachineBus type name.
        /// </summary>
        private readonly log4net.ILog log = log4net.LogManager.GetLogger(
                                System.Reflection.MethodBase.GetCurrentMethod().DeclaringType);
        /// <summary>
        /// Set from PRIDALINDataSetSingleton.GetInstance when the object is built; all Select,
        /// NewRow, Add and Update_* calls in this class act on its PRIDALINDataSet.
        /// </summary>
        private PRIDALINDataSetSingleton pridalinDataSetSingleton = PRIDALINDataSetSingleton.GetInstance();
        #endregion

        #region Public functions
        /// <summary>
        /// Passes the IP text to the singleton unchanged; the rule for what counts as a valid
        /// machine is applied there.
        /// </summary>
        public bool IsMachineValid(string ipStr)
        {
            return pridalinDataSetSingleton.IsMachineValid(ipStr);
        }

        /// <summary>
        /// Gives a machine one MachineSettings row for each value of the 'Machine Setting'
        /// attribute, read from the in-memory Attributes and AttributeValues tables. New rows are
        /// added to the dataset first and saved together by the Update_MachineSettings call after
        /// the loop.
        /// </summary>
        public void AddMachineSettings(int machineNo)
        {
            try
            {
                // Stays 0 unless a matching attribute row is read; an AttributeNo of 0 or less
                // skips the whole insert.
                int attributeNo = 0;
                System.String Filter = "Name = 'Machine Setting'";
                PRIDALINDataSet.AttributesRow[] attributesRows = (PRIDALINDataSet.AttributesRow[])pridalinDataSetSingleton.PRIDALINDataSet.Attributes.Select(Filter);
                // Select returns an empty array when nothing matches, never null, so a missing
                // 'Machine Setting' attribute makes [0] throw and the catch logs it.
                if (attributesRows != null)
                {
                    // Name is unique
                    attributeNo = attributesRows[0].AttributeNo;
                }
                if (attributeNo > 0)
                {
                    // Lists every value defined under that attribute; each one becomes a possible
                    // setting for the machine.
                    Filter = String.Format("AttributeNo = {0}", attributeNo);
                    PRIDALINDataSet.AttributeValuesRow[] attributeValuesRows = (PRIDALINDataSet.AttributeValuesRow[])pridalinDataSetSingleton.PRIDALINDataSet.AttributeValues.Select(Filter);
                    if (attributeValuesRows != null)
                    {
                        foreach (PRIDALINDataSet.AttributeValuesRow attributeValuesRow in attributeValuesRows)
                        {
                            // Adds a setting only where this machine lacks that value, so calling
                            // it again adds only missing settings and keeps existing values.
                            Filter = String.Format("MachineNo = {0} AND AttributeValueNo = {1}", machineNo, attributeValuesRow.AttributeValueNo);

                            // Only rows already in the dataset are checked, so a setting saved to
                            // the database but not loaded here would count as missing.
                            int rowCount = pridalinDataSetSingleton.PRIDALINDataSet.MachineSettings.Select(Filter).Length;
                            if (rowCount == 0)
                            {
                                // The row is built detached from the table and is only attached by
                                // AddMachineSettingsRow once all its fields are set.
                                PRIDALINDataSet.MachineSettingsRow msRow = pridalinDataSetSingleton.PRIDALINDataSet.MachineSettings.NewMachineSettingsRow();

                                msRow.MachineNo = machineNo;
                                msRow.AttributeValueNo = attributeValuesRow.AttributeValueNo;
                                // Bool settings start as "False" so that Convert.ToBoolean can
                                // read them; all other types start empty.
                                if ("bool".Equals(msRow.AttributeValuesRow.ValueType))
                                {
                                    msRow.Value = "False";
                                }
                                else
                                {
                                    msRow.Value = string.Empty;
                                }
                                // Stamped with local time when the row is created.
                                msRow.LastModified = System.DateTime.Now;
                                pridalinDataSetSingleton.PRIDALINDataSet.MachineSettings.AddMachineSettingsRow(msRow);
                            }
                        }
                        // Called even when every setting already existed and nothing new was
                        // added.
                        pridalinDataSetSingleton.Update_MachineSettings();
                    }
                }
            }
            catch (System.Exception ex)
            {
                // Errors are only logged and the caller gets no signal; rows added before a
                // failure stay pending in the dataset.
                string errorMsg = "AddMachineSettings crashed:";
                log.ErrorFormat(errorMsg + ": {0}", ex);
            }
        }

        /// <summary>
        /// Removes every MachineSettings row of the machine. A machineNo with no rows still reaches
        /// the save below, which then has nothing to change.
        /// </summary>
        public void RemoveMachineSettings(int machineNo)
        {
            try
            {
                // Reloads all tables before removing this machine's settings. The rows are
                // deleted and the change is saved back.
                pridalinDataSetSingleton.Fill_All();

                // The machine number is written straight into the DataTable filter text, so it
                // must be an integer the filter syntax accepts.
                System.String Filter = String.Format("MachineNo = {0}", machineNo);
                PRIDALINDataSet.MachineSettingsRow[] msRows = (PRIDALINDataSet.MachineSettingsRow[])pridalinDataSetSingleton.PRIDALINDataSet.MachineSettings.Select(Filter);

                if (msRows != null)
                {
                    foreach (PRIDALINDataSet.MachineSettingsRow msRow in msRows)
                    {
                        // Delete only marks the row in the dataset; the Update_MachineSettings
                        // call after the loop is what passes the deletions on.
                        msRow.Delete();
                    }
                    pridalinDataSetSingleton.Update_MachineSettings();
                }
            }
            catch (System.Exception ex)
            {
                string errorMsg = "RemoveMachineSettings crashed:";
                log.ErrorFormat(errorMsg + ": {0}", ex);
            }
        }

        /// <summary>
        /// Returns the singleton's settings dictionary for the machine at this IP address;
        /// GetMachineSetting reads a single key from it.
        /// </summary>
        public System.Collections.Generic.Dictionary<string, string> GetSettings(string ipAddressStr)
        {
            return pridalinDataSetSingleton.GetSettings(ipAddressStr);
        }

        /// <summary>
        /// Resolves machineNo to its IP address and then to that machine's settings dictionary, so
        /// a setting can be read by machine number. Example: key 'Idle Display Message' stored as
        /// 'Hello' returns 'Hello'; stored empty with default 'Hi' returns 'Hi'.
        /// </summary>
        public string GetMachineSetting(int machineNo, string key, string defaultValue)
        {
            // Starts empty, so a rejected key or a caught exception returns string.Empty.
            string value = string.Empty;

            try
            {
                // A null or empty key returns string.Empty, not defaultValue.
                if (key != null && (!string.Empty.Equals(key)))
                {
                    // GetMachineRow throws for an unknown machineNo; the catch below then returns
                    // string.Empty.
                    Dictionary<string, string> dictionary = GetSettings(GetMachineIPAddress(machineNo));
                    // TryGetValue sets value to null when the key is absent.
                    dictionary.TryGetValue(key, out value);
                    // A missing key or an empty stored value both give defaultValue.
                    if ((value == null) || (string.Empty.Equals(value)))
                    {
                        value = defaultValue;
                    }
                }
            }
            catch (System.Exception ex)
            {
                string errorMsg = "GetMachineSettings crashed:";
                // The log text reads 'GetMachineSettings crashed', with a trailing s, which is the
                // text to search for when tracing this method's errors.
                log.ErrorFormat(errorMsg + ": {0}", ex);
            }
            return value;
        }

        /// <summary>
        /// Creates the bin rows of a new machine, or reshapes an existing machine's bins when
        /// MachineType and PreviousMachineType form one of the handled pairs. The choice between
        /// the two depends only on whether any MachineBins row already exists for the machine.
        /// </summary>
        public void AddMachineBins(int machineNo)
        {
            try
            {
                // Matches every bin row of the machine, whatever its bin number.
                string sFilter = String.Format("MachineNo = {0}", machineNo);
                // Both types come from the machine's Machines row, so an unknown machineNo throws
                // here and the catch logs it before any row is touched.
                string machineType = GetMachineType(machineNo);
                string prevMachineType = GetPreviousMachineType(machineNo);
                // Default range 10..79 (the end is exclusive). Any type other than the two named
                // keeps this range.
                int iNumStart = 10;
                int iNumEnd = 80;
                // Counts rows in the in-memory MachineBins table, not in the database.
                int rowCount = pridalinDataSetSingleton.PRIDALINDataSet.MachineBins.Select(sFilter).Length;

                // An existing bin row for this machine means this is a type change, not a new
                // machine, so the bins are moved between layouts instead of recreated.
                if (rowCount == 0)
                {
                    // add (new Machine)
                    switch (machineType)
                    {
                        case "Keeper":
                            iNumStart = 10;
                            iNumEnd = 80;
                            break;
                        // KribKeeper widens the range by ten bins, up to 89.
                        case "KribKeeper":
                            iNumStart = 10;
                            iNumEnd = 90;
                            break;
                        default:
                            break;
                    }

                    // A new KribKeeper gets bins 10..89 minus 42, 43, 52 and 53, which is 76 bins;
                    // a Keeper gets 10..79, which is 70 bins.
                    for (int iCounter = iNumStart; iCounter < iNumEnd; ++iCounter)
                    {
                        // Bins 42, 43, 52 and 53 are left out for a KribKeeper only; a Keeper or
                        // any other type gets every number in its range.
                        if ((machineType == "KribKeeper") &&
                            ((iCounter == 42) || (iCounter == 43) || (iCounter == 52) || (iCounter == 53)))
                        {
                            // Exclude 42 and 43 and 52 and 53 for KribKeeper
                        }
                        else
                        {
                            PRIDALINDataSet.MachineBinsRow mbRow = pridalinDataSetSingleton.PRIDALINDataSet.MachineBins.NewMachineBinsRow();

                            mbRow.MachineNo = machineNo;
                            mbRow.Bin = iCounter;
                            // Every new bin starts with product 1, no stock, a minimum of 1,
                            // grouping and limits off, no daily limit and 99 items per week; the
                            // insert loops below use the same defaults.
                            mbRow.ProductNo = 1;
                            // Read again for every bin; if the attribute is not numeric, Convert
                            // throws, the catch below logs it, and rows added so far stay unsaved
                            // in the dataset.
                            mbRow.Capacity = System.Convert.ToInt32(pridalinDataSetSingleton.GetAttributeValue("Main Module Bin Max Capacity"));
                            mbRow.CurrentQty = 0;
                            mbRow.MinQty = 1;
                            mbRow.LastModified = System.DateTime.Now;
                            mbRow.MinQty = 1;
                            mbRow.GroupVending = false;
                            mbRow.LimitVending = false;
                            mbRow.GroupNo = 0;
                            mbRow.ItemPerDay = 0;
                            mbRow.ItemPerWeek = 99;

                            pridalinDataSetSingleton.PRIDALINDataSet.MachineBins.AddMachineBinsRow(mbRow);
                        }
                    }
                    // All new rows are saved together here. If building an earlier bin failed,
                    // this line is not reached.
                    pridalinDataSetSingleton.Update_MachineBins();
                }
                else
                {
                    // update
                    // check if the current machine type is new
                    if ((prevMachineType == "Keeper") && (machineType == "KribKeeper"))
                    {
                        // delete 42, 43, 52 and 53
                        iNumStart = 10;
                        iNumEnd = 80;

                        // Walks only bins 10 to 79, the Keeper layout, selecting each one by
                        // number; rows with other bin numbers are left as they are.
                        for (int iCounter = iNumStart; iCounter < iNumEnd; ++iCounter)
                        {
                            sFilter = string.Format("MachineNo = {0} And Bin = {1}", machineNo, iCounter);
                            // Several rows with the same bin number are all handled by the inner
                            // loop.
                            PRIDALINDataSet.MachineBinsRow[] mbRow = (PRIDALINDataSet.MachineBinsRow[])pridalinDataSetSingleton.PRIDALINDataSet.MachineBins.Select(sFilter);
                            foreach (PRIDALINDataSet.MachineBinsRow row in mbRow)
                            {
                                // check if the bin 42 or 43 or 52 or 53
                                if ((iCounter == 42) || (iCounter == 43) || (iCounter == 52) || (iCounter == 53))
                                {
                                    // Marks the row for removal; the removal is passed on by
                                    // Update_MachineBins after the loop.
                                    row.Delete();
                                }
                                else
                                {
                                    // Writes back the same bin number, so surviving rows keep
                                    // their number.
                                    row.Bin = iCounter;
                                }
                            }
                        }
                        // The deletions are saved before the new bins are built, so a failure
                        // while inserting 80 to 89 leaves the four bins already removed.
                        pridalinDataSetSingleton.Update_MachineBins();

                        // insert 80 to 89
                        iNumStart = 80;
                        iNumEnd = 90;
                        // Adds ten bins, 80 to 89. Trace: 70 Keeper bins minus the 4 deleted plus
                        // 10 added gives 76, the same count a new KribKeeper gets.
                        for (int iCounter = iNumStart; iCounter < iNumEnd; ++iCounter)
                        {
                            PRIDALINDataSet.MachineBinsRow mbRow = pridalinDataSetSingleton.PRIDALINDataSet.MachineBins.NewMachineBinsRow();

                            mbRow.MachineNo = machineNo;
                            mbRow.Bin = iCounter;
                            mbRow.ProductNo = 1;
                            mbRow.Capacity = System.Convert.ToInt32(pridalinDataSetSingleton.GetAttributeValue("Main Module Bin Max Capacity"));
                            mbRow.CurrentQty = 0;
                            mbRow.MinQty = 1;
                            mbRow.LastModified = System.DateTime.Now;
                            mbRow.MinQty = 1;
                            mbRow.GroupVending = false;
                            mbRow.LimitVending = false;
                            mbRow.GroupNo = 0;
                            mbRow.ItemPerDay = 0;
                            mbRow.ItemPerWeek = 99;

                            pridalinDataSetSingleton.PRIDALINDataSet.MachineBins.AddMachineBinsRow(mbRow);
                        }

                        // update Previous Machine to KribKeeper
                        log.Debug("Keeper to KribKeeper");
                        // Saves the ten new bins before the Machines row is changed.
                        pridalinDataSetSingleton.Update_MachineBins();

                        // update Machines Set PreviousMachineType = 'KribKeeper'
                        sFilter = string.Format("MachineNo = {0}", machineNo);
                        // Making PreviousMachineType equal to MachineType means a later call for
                        // this machine matches none of the change branches and leaves the bins
                        // alone.
                        PRIDALINDataSet.MachinesRow[] machinesRow = (PRIDALINDataSet.MachinesRow[])pridalinDataSetSingleton.PRIDALINDataSet.Machines.Select(sFilter);
                        foreach (PRIDALINDataSet.MachinesRow row in machinesRow)
                        {
                            row.PreviousMachineType = "KribKeeper";
                        }
                        log.Debug("Change PreviousMachineType from Keeper to KribKeeper");
                        // Saved separately from the bins; if this save fails, the bins are changed
                        // while PreviousMachineType still reads Keeper, so the next call takes
                        // this branch again.
                        pridalinDataSetSingleton.Update_Machines();
                    }
                    else if ((prevMachineType == "KribKeeper") && (machineType == "Keeper"))
                    {
                        // A bin 297 row blocks the switch back to Keeper. In that case the
                        // machine's type is set back to KribKeeper instead of changing the bins.
                        sFilter = string.Format("MachineNo = {0} AND Bin = {1}", machineNo, 297);
                        // Counts this machine's bin 297 rows in the dataset;
                        // GetKribCompanionAmount checks the same bin when it reports a KribKeeper.
                        rowCount = pridalinDataSetSingleton.PRIDALINDataSet.MachineBins.Select(sFilter).Length;
                        if (rowCount == 0)
                        {
                            log.Debug("KribKeeper to Keeper");

                            // insert 42 and 43
                            iNumStart = 42;
                            iNumEnd = 44;
                            // Puts back bins 42 and 43 with the same defaults as a new bin.
                            for (int iCounter = iNumStart; iCounter < iNumEnd; ++iCounter)
                            {
                                PRIDALINDataSet.MachineBinsRow mbRow = pridalinDataSetSingleton.PRIDALINDataSet.MachineBins.NewMachineBinsRow();

                                mbRow.MachineNo = machineNo;
                                mbRow.Bin = iCounter;
                                mbRow.ProductNo = 1;
                                mbRow.Capacity = System.Convert.ToInt32(pridalinDataSetSingleton.GetAttributeValue("Main Module Bin Max Capacity"));
                                mbRow.CurrentQty = 0;
                                mbRow.MinQty = 1;
                                mbRow.LastModified = System.DateTime.Now;
                                mbRow.MinQty = 1;
                                mbRow.GroupVending = false;
                                mbRow.LimitVending = false;
                                mbRow.GroupNo = 0;
                                mbRow.ItemPerDay = 0;
                                mbRow.ItemPerWeek = 99;

                                pridalinDataSetSingleton.PRIDALINDataSet.MachineBins.AddMachineBinsRow(mbRow);

                                log.Debug("KribKeeper to Keeper: inside 42 and 43 for loop");
                            }

                            // insert 52 and 53
                            iNumStart = 52;
                            iNumEnd = 54;
                            // Puts back bins 52 and 53 with the same defaults.
                            for (int iCounter = iNumStart; iCounter < iNumEnd; ++iCounter)
                            {
                                PRIDALINDataSet.MachineBinsRow mbRow = pridalinDataSetSingleton.PRIDALINDataSet.MachineBins.NewMachineBinsRow();

                                mbRow.MachineNo = machineNo;
                                mbRow.Bin = iCounter;
                                mbRow.ProductNo = 1;
                                mbRow.Capacity = System.Convert.ToInt32(pridalinDataSetSingleton.GetAttributeValue("Main Module Bin Max Capacity"));
                                mbRow.CurrentQty = 0;
                                mbRow.MinQty = 1;
                                mbRow.LastModified = System.DateTime.Now;
                                mbRow.MinQty = 1;
                                mbRow.GroupVending = false;
                                mbRow.LimitVending = false;
                                mbRow.GroupNo = 0;
                                mbRow.ItemPerDay = 0;
                                mbRow.ItemPerWeek = 99;

                                pridalinDataSetSingleton.PRIDALINDataSet.MachineBins.AddMachineBinsRow(mbRow);
                                // Same text as the 42/43 loop, though this loop adds 52 and 53.
                                log.Debug("KribKeeper to Keeper: inside 42 and 43 for loop");
                            }

                            // delete 80 to 89
                            iNumStart = 80;
                            iNumEnd = 90;
                            // Marks bins 80 to 89 for removal. Trace: 76 KribKeeper bins plus the
                            // 4 restored minus these 10 gives 70, the Keeper layout.
                            for (int iCounter = iNumStart; iCounter < iNumEnd; ++iCounter)
                            {
                                sFilter = string.Format("MachineNo = {0} And Bin = {1}", machineNo, iCounter);
                                PRIDALINDataSet.MachineBinsRow[] mbRow = (PRIDALINDataSet.MachineBinsRow[])pridalinDataSetSingleton.PRIDALINDataSet.MachineBins.Select(sFilter);
                                foreach (PRIDALINDataSet.MachineBinsRow row in mbRow)
                                {
                                    row.Delete();
                                    log.Debug("KribKeeper to Keeper: inside delete for loop");
                                }
                            }

                            // update
                            log.Debug("KribKeeper to Keeper");
                            // One save covers both the four inserted bins and the ten deleted
                            // ones.
                            pridalinDataSetSingleton.Update_MachineBins();

                            // update Machines Set PreviousMachineType = 'Keeper'
                            sFilter = string.Format("MachineNo = {0}", machineNo);
                            // Matching PreviousMachineType to the new type stops this change from
                            // running again on later calls.
                            PRIDALINDataSet.MachinesRow[] machinesRow = (PRIDALINDataSet.MachinesRow[])pridalinDataSetSingleton.PRIDALINDataSet.Machines.Select(sFilter);
                            foreach (PRIDALINDataSet.MachinesRow row in machinesRow)
                            {
                                row.PreviousMachineType = "Keeper";
                            }
                            log.Debug("Change PreviousMachineType from KribKeeper to Keeper");
                            pridalinDataSetSingleton.Update_Machines();
                        }
                        else
                        {
                            // The change is refused: MachineType is set back to KribKeeper and the
                            // bins stay as they are, so both type fields read KribKeeper again.
                            sFilter = string.Format("MachineNo = {0}", machineNo);
                            PRIDALINDataSet.MachinesRow[] machinesRow = (PRIDALINDataSet.MachinesRow[])pridalinDataSetSingleton.PRIDALINDataSet.Machines.Select(sFilter);
                            foreach (PRIDALINDataSet.MachinesRow row in machinesRow)
                            {
                                row.MachineType = "KribKeeper";
                            }
                            log.Debug("KribKeeper to Keeper - Denied due to companion");
                            pridalinDataSetSingleton.Update_Machines();
                        }
                    }
                    else if ((prevMachineType == "KribKeeper") && (machineType == "Keeper-3D"))
                    {
                        // update
                        log.Debug("Krib to Keeper-3D");
                        // No bin row is added or removed and PreviousMachineType is not changed,
                        // so this only saves MachineBins changes already pending. Other pairs,
                        // such as Keeper to Keeper-3D, reach no branch and change nothing.
                        pridalinDataSetSingleton.Update_MachineBins();
                    } // else if KribKeeper
                } // if else rowCount
            }
            catch (System.Exception ex)
            {
                string errorMsg = "AddMachineBins crashed:";
                // Errors are logged and not rethrown; which changes were already saved depends on
                // which Update_* calls had run before the failure.
                log.ErrorFormat(errorMsg + ": {0}", ex);
            }
        }

        /// <summary>
        /// Reads the 'Allow Multiple Vend' setting of the machine at this IP address from the
        /// database rather than from the dataset.
        /// </summary>
        public bool GetMultipleVendSetting(string ip_address)
        {
            // The IP lookup, the connection string read and the SqlConnection constructor all run
            // before the try, so a failure in any of them reaches the caller instead of being
            // logged.
            int machine_no = pridalinDataSetSingleton.GetMachineNo(ip_address);

            bool value = false;
            // The same configuration entry name is used by every method in this class that queries
            // the database directly.
            string connString = ConfigurationManager.ConnectionStrings["PRIDALIN.KeeperCare.Domain.My.MySettings.PRIDALINConnectionString"].ToString();
            String sqlString = null;
            SqlConnection mySqlConnection = new SqlConnection(connString);

            try
            {
                mySqlConnection.Open();

                // sqlString starts as null, and += on a null string gives just the added text. The
                // query joins Attributes, AttributeValues and MachineSettings to reach the value
                // this machine holds for the named setting.
                sqlString += "select  MachineSettings.Value from Attributes, AttributeValues, MachineSettings where";
                sqlString += " AttributeValues.Value = 'Allow Multiple Vend' And";
                sqlString += " Attributes.Name = 'Machine Setting' And";
                sqlString += " Attributes.AttributeNo = AttributeValues.AttributeNo And";
                sqlString += " MachineSettings.AttributeValueNo = AttributeValues.AttributeValueNo And";
                sqlString += " MachineSettings.MachineNo = @MachineNo";

                SqlCommand mySqlCommand1 = new SqlCommand(sqlString, mySqlConnection);
                // The machine number is sent as a parameter, not written into the query text.
                mySqlCommand1.Parameters.AddWithValue("@MachineNo", machine_no);

                SqlDataReader myReader = mySqlCommand1.ExecuteReader();
                while (myReader.Read())
                {
                    // If several rows match, the last one wins. With no rows the result is false,
                    // and a value Convert cannot parse is logged and returns false.
                    value = System.Convert.ToBoolean(myReader["Value"].ToString());
                }
                myReader.Close();
                mySqlConnection.Close();
            }
            catch (System.Exception e)
            {
                string errorMsg = "Connection to database failed.";
                log.ErrorFormat(errorMsg + ": {0}", e);
                // The failure is logged and the result stays false.
                mySqlConnection.Close();
            }
            return value;
        }

        /// <summary>
        /// Finds the bin holding a given part number in the machine at this IP address, by querying
        /// MachineBins joined to Products.
        /// </summary>
        public int GetBinNumberUsingPartNum(string ip_address, string part_number)
        {
            int machine_no = pridalinDataSetSingleton.GetMachineNo(ip_address);

            int bin = 0;
            // Set up before the try, like the other direct queries, so configuration errors reach
            // the caller.
            string connString = ConfigurationManager.ConnectionStrings["PRIDALIN.KeeperCare.Domain.My.MySettings.PRIDALINConnectionString"].ToString();
            String sqlString = null;
            SqlConnection mySqlConnection = new SqlConnection(connString);

            try
            {
                mySqlConnection.Open();

                // Among bins holding the part, the one with the largest CurrentQty is picked. Zero
                // means no bin was found or the query failed.
                sqlString = "SELECT TOP 1 Bin FROM MachineBins";
                sqlString += " LEFT JOIN Products";
                sqlString += " ON MachineBins.ProductNo = Products.ProductNo";
                sqlString += " WHERE MachineNo = @MachineNo";
                sqlString += " AND PartNum = @PartNum";
                sqlString += " ORDER BY MachineBins.CurrentQty DESC";

                // Both the machine number and the part number are passed as parameters.
                SqlCommand mySqlCommand1 = new SqlCommand(sqlString, mySqlConnection);
                mySqlCommand1.Parameters.AddWithValue("@MachineNo", machine_no);
                mySqlCommand1.Parameters.AddWithValue("@PartNum", part_number);

                SqlDataReader myReader = mySqlCommand1.ExecuteReader();
                // TOP 1 returns at most one row, so this loop runs once or not at all.
                while (myReader.Read())
                {
                    // The bin is parsed from its text as a 16-bit integer; a bin above 32767
                    // throws, the catch logs it, and the method returns 0.
                    bin = System.Convert.ToInt16(myReader["Bin"].ToString());
                }
                myReader.Close();
                mySqlConnection.Close();
            }
            catch (System.Exception e)
            {
                string errorMsg = "Connection to database failed.";
                log.ErrorFormat(errorMsg + ": {0}", e);
                mySqlConnection.Close();
            }
            return bin; 
        }

        /// <summary>
        /// Returns the integer value of the 'Use Job# as Part Number' setting for the machine at
        /// this IP address; no matching row or a failure gives 0.
        /// </summary>
        public int GetJobNumAsPartNumSetting(string ip_address)
        {
            int machine_no = pridalinDataSetSingleton.GetMachineNo(ip_address);
            int value = 0;

            string connString = ConfigurationManager.ConnectionStrings["PRIDALIN.KeeperCare.Domain.My.MySettings.PRIDALINConnectionString"].ToString();
            String sqlString = null;
            SqlConnection mySqlConnection = new SqlConnection(connString);

            try
            {
                mySqlConnection.Open();

                // Same three-table lookup as GetMultipleVendSetting, differing only in the setting
                // name.
                sqlString += "select  MachineSettings.Value from Attributes, AttributeValues, MachineSettings where";
                sqlString += " AttributeValues.Value = 'Use Job# as Part Number' And";
                sqlString += " Attributes.Name = 'Machine Setting' And";
                sqlString += " Attributes.AttributeNo = AttributeValues.AttributeNo And";
                sqlString += " MachineSettings.AttributeValueNo = AttributeValues.AttributeValueNo And";
                sqlString += " MachineSettings.MachineNo = @MachineNo";

                SqlCommand mySqlCommand1 = new SqlCommand(sqlString, mySqlConnection);
                mySqlCommand1.Parameters.AddWithValue("@MachineNo", machine_no);

                SqlDataReader myReader = mySqlCommand1.ExecuteReader();
                // If several rows match, the last one read sets the result.
                while (myReader.Read())
                {
                    // An empty or NULL setting counts as 0. Values outside the Int16 range throw
                    // and are logged, and 0 is returned.
                    if (string.IsNullOrEmpty(System.Convert.ToString(myReader["Value"])))
                    {
                        value = 0;
                    }
                    else
                    {
                        value = System.Convert.ToInt16(myReader["Value"].ToString());
                    }
                }
                myReader.Close();
                mySqlConnection.Close();
            }
            catch (System.Exception e)
            {
                string errorMsg = "Connection to database failed.";
                log.ErrorFormat(errorMsg + ": {0}", e);
                mySqlConnection.Close();
            }
            return value;
        }

        /// <summary>
        /// Returns the integer value of the 'Remove first X digits - Card' setting, read like
        /// GetJobNumAsPartNumSetting: no row, an empty or NULL value, a value outside the Int16
        /// range or a failure all give 0.
        /// </summary>
        public int GetRemoveFirstXDigitsCardSetting(string ip_address)
        {
            int machine_no = pridalinDataSetSingleton.GetMachineNo(ip_address);
            int value = 0;
            string connString = ConfigurationManager.ConnectionStrings["PRIDALIN.KeeperCare.Domain.My.MySettings.PRIDALINConnectionString"].ToString();
            String sqlString = null;
            SqlConnection mySqlConnection = new SqlConnection(connString);

            try
            {
                mySqlConnection.Open();

                sqlString += "select  MachineSettings.Value from Attributes, AttributeValues, MachineSettings where";
                sqlString += " AttributeValues.Value = 'Remove first X digits - Card' And";
                sqlString += " Attributes.Name = 'Machine Setting' And";
                sqlString += " Attributes.AttributeNo = AttributeValues.AttributeNo And";
                sqlString += " MachineSettings.AttributeValueNo = AttributeValues.AttributeValueNo And";
                sqlString += " MachineSettings.MachineNo = @MachineNo";

                SqlCommand mySqlCommand1 = new SqlCommand(sqlString, mySqlConnection);
                mySqlCommand1.Parameters.AddWithValue("@MachineNo", machine_no);

                SqlDataReader myReader = mySqlCommand1.ExecuteReader();
                // If several rows match, the last one read sets the result.
                while (myReader.Read())
                {
                    if (string.IsNullOrEmpty(System.Convert.ToString(myReader["Value"])))
                    {
                        value = 0;
                    }
                    else
                    {
                        value = System.Convert.ToInt16(myReader["Value"].ToString());
                    }
                }
                myReader.Close();
                mySqlConnection.Close();
            }
            catch (System.Exception e)
            {
                string errorMsg = "Connection to database failed.";
                log.ErrorFormat(errorMsg + ": {0}", e);
                mySqlConnection.Close();
            }
            return value;
        }

        /// <summary>
        /// Returns the integer value of the 'Remove last X digits - Card' setting, with the same 0
        /// results for a missing, empty or unreadable value.
        /// </summary>
        public int GetRemoveLastXDigitsCardSetting(string ip_address)
        {
            int machine_no = pridalinDataSetSingleton.GetMachineNo(ip_address);
            int value = 0;
            string connString = ConfigurationManager.ConnectionStrings["PRIDALIN.KeeperCare.Domain.My.MySettings.PRIDALINConnectionString"].ToString();
            String sqlString = null;
            SqlConnection mySqlConnection = new SqlConnection(connString);

            try
            {
                mySqlConnection.Open();

                sqlString += "select  MachineSettings.Value from Attributes, AttributeValues, MachineSettings where";
                sqlString += " AttributeValues.Value = 'Remove last X digits - Card' And";
                sqlString += " Attributes.Name = 'Machine Setting' And";
                sqlString += " Attributes.AttributeNo = AttributeValues.AttributeNo And";
                sqlString += " MachineSettings.AttributeValueNo = AttributeValues.AttributeValueNo And";
                sqlString += " MachineSettings.MachineNo = @MachineNo";

                SqlCommand mySqlCommand1 = new SqlCommand(sqlString, mySqlConnection);
                mySqlCommand1.Parameters.AddWithValue("@MachineNo", machine_no);

                SqlDataReader myReader = mySqlCommand1.ExecuteReader();
                while (myReader.Read())
                {
                    if (string.IsNullOrEmpty(System.Convert.ToString(myReader["Value"])))
                    {
                        value = 0;
                    }
                    else
                    {
                        value = System.Convert.ToInt16(myReader["Value"].ToString());
                    }
                }
                myReader.Close();
                mySqlConnection.Close();
            }
            catch (System.Exception e)
            {
                string errorMsg = "Connection to database failed.";
                log.ErrorFormat(errorMsg + ": {0}", e);
                mySqlConnection.Close();
            }
            return value;
        }

        /// <summary>
        /// Returns the integer value of the 'Remove first X digits - Barcode' setting, with the
        /// same 0 results for a missing, empty or unreadable value.
        /// </summary>
        public int GetRemoveFirstXDigitsBarcodeSetting(string ip_address)
        {
            int machine_no = pridalinDataSetSingleton.GetMachineNo(ip_address);
            int value = 0;
            string connString = ConfigurationManager.ConnectionStrings["PRIDALIN.KeeperCare.Domain.My.MySettings.PRIDALINConnectionString"].ToString();
            String sqlString = null;
            SqlConnection mySqlConnection = new SqlConnection(connString);

            try
            {
                mySqlConnection.Open();

                sqlString += "select  MachineSettings.Value from Attributes, AttributeValues, MachineSettings where";
                sqlString += " AttributeValues.Value = 'Remove first X digits - Barcode' And";
                sqlString += " Attributes.Name = 'Machine Setting' And";
                sqlString += " Attributes.AttributeNo = AttributeValues.AttributeNo And";
                sqlString += " MachineSettings.AttributeValueNo = AttributeValues.AttributeValueNo And";
                sqlString += " MachineSettings.MachineNo = @MachineNo";

                SqlCommand mySqlCommand1 = new SqlCommand(sqlString, mySqlConnection);
                mySqlCommand1.Parameters.AddWithValue("@MachineNo", machine_no);

                SqlDataReader myReader = mySqlCommand1.ExecuteReader();
                while (myReader.Read())
                {
                    if (string.IsNullOrEmpty(System.Convert.ToString(myReader["Value"])))
                    {
                        value = 0;
                    }
                    else
                    {
                        value = System.Convert.ToInt16(myReader["Value"].ToString());
                    }
                }
                myReader.Close();
                mySqlConnection.Close();
            }
            catch (System.Exception e)
            {
                string errorMsg = "Connection to database failed.";
                log.ErrorFormat(errorMsg + ": {0}", e);
                mySqlConnection.Close();
            }
            return value;
        }

        /// <summary>
        /// Returns the integer value of the 'Remove last X digits - Barcode' setting, with the same
        /// 0 results for a missing, empty or unreadable value.
        /// </summary>
        public int GetRemoveLastXDigitsBarcodeSetting(string ip_address)
        {
            int machine_no = pridalinDataSetSingleton.GetMachineNo(ip_address);
            int value = 0;
            string connString = ConfigurationManager.ConnectionStrings["PRIDALIN.KeeperCare.Domain.My.MySettings.PRIDALINConnectionString"].ToString();
            String sqlString = null;
            SqlConnection mySqlConnection = new SqlConnection(connString);

            try
            {
                mySqlConnection.Open();

                sqlString += "select  MachineSettings.Value from Attributes, AttributeValues, MachineSettings where";
                sqlString += " AttributeValues.Value = 'Remove last X digits - Barcode' And";
                sqlString += " Attributes.Name = 'Machine Setting' And";
                sqlString += " Attributes.AttributeNo = AttributeValues.AttributeNo And";
                sqlString += " MachineSettings.AttributeValueNo = AttributeValues.AttributeValueNo And";
                sqlString += " MachineSettings.MachineNo = @MachineNo";

                SqlCommand mySqlCommand1 = new SqlCommand(sqlString, mySqlConnection);
                mySqlCommand1.Parameters.AddWithValue("@MachineNo", machine_no);

                SqlDataReader myReader = mySqlCommand1.ExecuteReader();
                while (myReader.Read())
                {
                    if (string.IsNullOrEmpty(System.Convert.ToString(myReader["Value"])))
                    {
                        value = 0;
                    }
                    else
                    {
                        value = System.Convert.ToInt16(myReader["Value"].ToString());
                    }
                }
                myReader.Close();
                mySqlConnection.Close();
            }
            catch (System.Exception e)
            {
                string errorMsg = "Connection to database failed.";
                log.ErrorFormat(errorMsg + ": {0}", e);
                mySqlConnection.Close();
            }
            return value;
        }

        /// <summary>
        /// The same singleton lookup the setting readers use to turn an IP address into a machine
        /// number.
        /// </summary>
        public int GetMachineNo(string ip_address)
        {
            return pridalinDataSetSingleton.GetMachineNo(ip_address);
        }

        /// <summary>
        /// These wrappers over GetMachineRow have no catch, so an unknown machineNo throws
        /// IndexOutOfRangeException to their caller.
        /// </summary>
        public string GetMachineType(int machineNo)
        {
            return GetMachineRow(machineNo).MachineType;
        }

        /// <summary>
        /// Read by AddMachineBins together with MachineType to decide whether the bins need to
        /// change.
        /// </summary>
        public string GetPreviousMachineType(int machineNo)
        {
            return GetMachineRow(machineNo).PreviousMachineType;
        }

        /// <summary>
        /// Reports a layout name from marker bins in the dataset: bin 297 gives KribKeeper, then
        /// bin 197 gives Keeper-3D, then bin 79 gives Keeper, and otherwise None. The checks run in
        /// that order, so a machine with both bin 297 and bin 79 reports KribKeeper, and a marker
        /// bin with two rows fails its check because exactly one row is required.
        /// </summary>
        public string GetKribCompanionAmount(int machineNo)
        {
            log.Debug("GetPreviousMachineType");

            string sFilter = "";
            int RowCount = 0;

            // Check for Krib Companion Card
            sFilter = string.Format("MachineNo = {0} AND Bin = {1}", machineNo, 297);
            RowCount = pridalinDataSetSingleton.PRIDALINDataSet.MachineBins.Select(sFilter).Length;

            if (RowCount == 1)
            {
                // Return That Card
                return "KribKeeper";
            }
            else
            {
                // Check for Keeper 3D Card
                sFilter = string.Format("MachineNo = {0} AND Bin = {1}", machineNo, 197);
                // Reached only when bin 297 does not have exactly one row.
                RowCount = pridalinDataSetSingleton.PRIDALINDataSet.MachineBins.Select(sFilter).Length;

                if (RowCount == 1)
                {
                    // Return That Card
                    return "Keeper-3D";
                }
                else
                {
                    // Check for Normal Keeper Card
                    sFilter = string.Format("MachineNo = {0} AND Bin = {1}", machineNo, 79);
                    RowCount = pridalinDataSetSingleton.PRIDALINDataSet.MachineBins.Select(sFilter).Length;

                    if (RowCount == 1)
                    {
                        // Return That Card
                        return "Keeper";
                    }
                    else
                    {
                        // None Of These Cards Were Found
                        return "None";
                    }
                }
            }
        }

        /// <summary>
        /// The machine's IP address from its Machines row; GetMachineSetting uses it to reach the
        /// settings dictionary.
        /// </summary>
        public string GetMachineIPAddress(int machineNo)
        {
            return GetMachineRow(machineNo).IP;
        }

        /// <summary>
        /// Port from the same Machines row; an unknown machineNo throws to the caller.
        /// </summary>
        public int GetMachinePort(int machineNo)
        {
            return GetMachineRow(machineNo).Port;
        }

        /// <summary>
        /// Builds the full CONFIGURE message for the machine: a header with the record count, the
        /// records from Build_Full_DEXConfigurationMsg, and a closing \n. Errors are logged and
        /// give an empty string.
        /// </summary>
        public string GetConfiguration(int machineNo)
        {
            StringBuilder configStr = new StringBuilder();

            try
            {
                    string fullConfigStr = Build_Full_DEXConfigurationMsg(machineNo);
                    // The count sent in the header is the number of "\r" terminators, so every
                    // Build_* part must end each record with exactly one "\r". Kit lines are only
                    // closed when the next kit starts or after the loop, so the count matches only
                    // when the kit builder finishes cleanly.
                    int noOfMsgs = fullConfigStr.Split('\r').Length - 1;
                    // With no records nothing is sent, and the caller gets an empty string rather
                    // than a "CONFIGURE*0" header.
                    if (noOfMsgs > 0)
                    {
                        // Header line, then all records, then a final "\n" after the last "\r".
                        // Example: two records give "CONFIGURE*2\r<rec1>\r<rec2>\r\n".
                        configStr.Append($"CONFIGURE*{noOfMsgs}\r{fullConfigStr}\n");
                    }
                
            }
            catch (System.Exception ex)
            {
                string errorMsg = "GetConfiguration crashed:";
                log.ErrorFormat(errorMsg + ": {0}", ex);
            }
            return configStr.ToString();
        }

        /// <summary>
        /// Unlike GetInventoryMsgs, which emits one line per bin from the dataset, this returns a
        /// single line built without any lookup.
        /// </summary>
        public string GetReadConfiguration(int machineNo)
        {
            StringBuilder configStr = new StringBuilder();

            try
            {
                // A fixed request; the bin and quantity are always 10 and 0, whatever machineNo
                // is.
                configStr.Append($"SET_INVENTORY*10*0\r\n");
            }
            catch (System.Exception ex)
            {
                string errorMsg = "GetReadConfiguration crashed:";
                log.ErrorFormat(errorMsg + ": {0}", ex);
            }
            return configStr.ToString();
        }

        /// <summary>
        /// Parses an audit reply from the machine and records bin updates through MachineBinBus.
        /// Example: the line 'MA5*FILL*x*12*5' becomes SaveBin(machineNo, "FILL", 12, 5); the third
        /// field, 'x' here, is not used.
        /// </summary>
        public void ProcessAudit(int machineNo, string rxStr)
        {
            // The whole received text is logged at debug level before parsing.
            log.Debug(rxStr);

            // One MachineBinBus is created per call and used for every line of this audit.
            MachineBinBus machineBinBus = new MachineBinBus();

            // Separate audit messages into individual ones.
            string[] auditStatus = rxStr.Split('\r');

            // Splitting on "\r" leaves the trailing "\n" or empty text as extra lines. Those fall
            // through to the default case because their first field is not "MA5".
            foreach (string line in auditStatus)
            {
                // Fields are split on '*'; a line without any '*' gives a single field holding the
                // whole line.
                string[] statusDetail = line.Split('*');
                switch (statusDetail[0])
                {
                    case "MA5":
                        {
                            // Only MA5 lines whose second field is FILL or CYC are saved. Fields 3
                            // and 4 must be integers; a short or non-numeric line throws, and
                            // since nothing here catches it, the lines after it are not processed.
                            if (("FILL".Equals(statusDetail[1])) ||
                                ("CYC".Equals(statusDetail[1])))
                            {
                                // Replenishing.
                                machineBinBus.SaveBin(machineNo, statusDetail[1], System.Convert.ToInt32(statusDetail[3]),
                                                                                      System.Convert.ToInt32(statusDetail[4]));
                            }
                        }
                        break;
                    default:
                        break;
                }
            }
        }

        /// <summary>
        /// Builds one SET_INVENTORY line per bin from the dataset's CurrentQty values. Example: bin
        /// 10 holding 3 and bin 11 holding 0 give 'SET_INVENTORY*10*3\r\n' then
        /// 'SET_INVENTORY*11*0\r\n'. A machine with no bins gives an empty list.
        /// </summary>
        public List<string> GetInventoryMsgs(int machineNo)
        {
            List<string> inventoryMsg = new List<string>();
            try
            {
                string sFilter = String.Format("MachineNo = {0}", machineNo);
                string Sort = "Bin ASC";
                // Reads the in-memory MachineBins table, so quantities are only as current as the
                // dataset.
                PRIDALINDataSet.MachineBinsRow[] mbRow = (PRIDALINDataSet.MachineBinsRow[])pridalinDataSetSingleton.PRIDALINDataSet.MachineBins.Select(sFilter, Sort);
                foreach (PRIDALINDataSet.MachineBinsRow row in mbRow)
                {
                    // One message per bin in ascending bin order, each ending in "\r\n", so each
                    // can be sent on its own.
                    inventoryMsg.Add($"SET_INVENTORY*{row.Bin}*{row.CurrentQty}\r\n");
                }
            }
            catch (System.Exception ex)
            {
                string errorMsg = "GetInventoryMsgs crashed:";
                // The list returned on failure holds whatever messages were added before the
                // exception.
                log.ErrorFormat(errorMsg + ": {0}", ex);
            }
            return inventoryMsg;
        }

        #endregion

        #region Private functions
        /// <summary>
        /// Looks up the machine in the in-memory Machines table; when several rows share the
        /// number, the first one Select returns is used.
        /// </summary>
        private PRIDALINDataSet.MachinesRow GetMachineRow(int machineNo)
        {
            log.Debug("GetMachineRow");

            String sFilter = String.Format("MachineNo = {0}", machineNo);
            // Throws IndexOutOfRangeException when no Machines row matches machineNo; the callers
            // here rely on their own catch blocks for that.
            return (PRIDALINDataSet.MachinesRow)pridalinDataSetSingleton.PRIDALINDataSet.Machines.Select(sFilter)[0];
        }

        /// <summary>
        /// Joins the configuration records into one text in which each record ends in \r.
        /// </summary>
        private string Build_Full_DEXConfigurationMsg(int machineNo)
        {
            StringBuilder fullConfigStr = new StringBuilder();
            try
            {
                // The order of parts here is the order of records in the CONFIGURE message. Each
                // builder catches its own errors or returns empty text, so one failing part leaves
                // a shorter message and a smaller count instead of none.
                fullConfigStr.Append(Build_MachineIdentification_DEXConfigurationMsg(machineNo));
                fullConfigStr.Append(Build_IdleDisplayMessage_DEXConfigurationMsg(machineNo));
                fullConfigStr.Append(Build_Products_DEXConfigurationMsg(machineNo));
                fullConfigStr.Append(Build_Kits_DEXConfigurationMsg(machineNo));
                fullConfigStr.Append(Build_MotorLinks_DEXConfigurationMsg(machineNo));
                fullConfigStr.Append(Build_VendingOptions_DEXConfigurationMsg(machineNo));
                fullConfigStr.Append(Build_UserIdentification_DEXConfigurationMsg(machineNo));
                fullConfigStr.Append(Build_MotorType_DEXConfigurationMsg(machineNo));
                fullConfigStr.Append(Build_DrawerKeeperNo_DEXConfigurationMsg(machineNo));
            }
            catch (System.Exception ex)
            {
                string errorMsg = "Build_Full_DEXConfigurationMsg crashed:";
                log.ErrorFormat(errorMsg + ": {0}", ex);
            }
            return fullConfigStr.ToString();
        }

        /// <summary>
        /// Returns empty text, so it adds no record and nothing to the count in GetConfiguration.
        /// </summary>
        private string Build_MachineIdentification_DEXConfigurationMsg(int machineNo)
        {
            StringBuilder machineIds = new StringBuilder();
            return machineIds.ToString();
        }

        /// <summary>
        /// Depends only on the local clock, not on any machine.
        /// </summary>
        private string Build_DateTime_DEXConfigurationMsg()
        {
            StringBuilder dateTime = new StringBuilder();
            System.DateTime dt = System.DateTime.Now;
            // Date as yyMMdd and time as HHmm in local time, for example 240315 and 0930.
            dateTime.Append(string.Format("IC5*{0}*{1}\r", dt.ToString("yyMMdd"), dt.ToString("HHmm")));
            return dateTime.ToString();
        }

        /// <summary>
        /// Sends the 'Idle Display Message' setting as one CFGUM record when it is set. A missing
        /// or empty setting, or a lookup failure inside GetMachineSetting, adds nothing.
        /// </summary>
        private string Build_IdleDisplayMessage_DEXConfigurationMsg(int machineNo)
        {
            StringBuilder idleDisplayMsg = new StringBuilder();

            try
            {
                string strMessage = GetMachineSetting(machineNo, "Idle Display Message", string.Empty);
                if (!string.Empty.Equals(strMessage))
                {
                    // The stored text goes in unchanged, so a \r inside it would be counted by
                    // GetConfiguration as an extra record.
                    idleDisplayMsg.Append(string.Format("CFGUM*{0}\r", strMessage));
                }
            }
            catch (System.Exception ex)
            {
                string errorMsg = "Build_IdleDisplayMessage_DEXConfigurationMsg crashed:";
                log.ErrorFormat(errorMsg + ": {0}", ex);
            }
            return idleDisplayMsg.ToString();
        }

        /// <summary>
        /// Writes one CFGPI record for each bin numbered 800 or above, in ascending bin order.
        /// Example: bin 801 with Capacity 20 gives 'CFGPI*801*0*20*0*0*0\r'. Bins created by
        /// AddMachineBins are all below 90, so none of them appears here.
        /// </summary>
        private string Build_Products_DEXConfigurationMsg(int machineNo)
        {
            StringBuilder products = new StringBuilder();
            try
            {
                String sFilter = String.Format("MachineNo = {0}", machineNo);
                string Sort = "Bin ASC";
                // Reads the in-memory MachineBins table, sorted so records come out in bin order.
                PRIDALINDataSet.MachineBinsRow[] mbRow = (PRIDALINDataSet.MachineBinsRow[])pridalinDataSetSingleton.PRIDALINDataSet.MachineBins.Select(sFilter, Sort);
                foreach (PRIDALINDataSet.MachineBinsRow row in mbRow)
                {
                    int onHand = 0;
                    int deliver = 255;

                    // Only bins numbered 800 and above are sent as product records, with on-hand
                    // set to capacity and deliver set to 0. Lower bins are skipped and the 255
                    // default is never written.
                    if (row.Bin >= 800)
                    {
                        onHand = row.Capacity;
                        deliver = 0; //DeliveryQty
                        products.Append(string.Format("CFGPI*{0}*{1}*{2}*{3}*{4}*{5}\r", row.Bin, 0, onHand, 0, 0, deliver));
                    }
                }
            }
            catch (System.Exception ex)
            {
                string errorMsg = "Build_Products_DEXConfigurationMsg crashed:";
                log.ErrorFormat(errorMsg + ": {0}", ex);
            }
            return products.ToString();
        }

        /// <summary>
        /// Returns empty text, so it adds no record to the CONFIGURE message.
        /// </summary>
        private string Build_MotorLinks_DEXConfigurationMsg(int machineNo)
        {
            StringBuilder motorLinks = new StringBuilder();
            return motorLinks.ToString();
        }

        /// <summary>
        /// Returns empty text; the record count is unchanged by this part.
        /// </summary>
        private string Build_VendingOptions_DEXConfigurationMsg(int machineNo)
        {
            StringBuilder vendingOptions = new StringBuilder();
            return vendingOptions.ToString();
        }

        /// <summary>
        /// Returns empty text, adding no record.
        /// </summary>
        private string Build_UserIdentification_DEXConfigurationMsg(int machineNo)
        {
            StringBuilder userIds = new StringBuilder();
            return userIds.ToString();
        }

        /// <summary>
        /// Returns empty text, adding no record.
        /// </summary>
        private string Build_MotorType_DEXConfigurationMsg(int machineNo)
        {
            StringBuilder motorTypes = new StringBuilder();
            return motorTypes.ToString();
        }

        private string Build_Kits_DEXConfigurationMsg(int machineNo)
        {
            StringBuilder kits = new StringBuilder();
            String connectionstring = ConfigurationManager.ConnectionStrings["PRIDALIN.KeeperCare.Domain.My.MySettings.PRIDALINConnectionString"].ToString();
            String sqlquery = null;
            SqlConnection mySqlConnection = new SqlConnection(connectionstring);
            SqlCommand mySqlCommand1;
            SqlDataReader myReader;
            string KitNo = "000";
            int BinStart = 0;
            // ProductStart is the next kit number not yet written; starting at 1 makes gap filling
            // begin at KIT*001.
            int ProductStart = 1;
            int AmountFill = 0;

            try
            {
                mySqlConnection.Open();
                // Joins MachineKits to KitBins for this machine, ordered by Kit and then Position,
                // so each kit lists its bins in Position order.
                sqlquery = "select MachineNo, Kit, Position,BinNo from MachineKits, KitBins where MachineKits.MachineKitNo = KitBins.MachineKitNo and MachineNo=@MachineNo Order by Kit, Position;";

                mySqlCommand1 = new SqlCommand(sqlquery, mySqlConnection);
                mySqlCommand1.Parameters.AddWithValue("@MachineNo", machineNo);
                myReader = mySqlCommand1.ExecuteReader();

                while (myReader.Read())
                {
                    // Rows arrive ordered by Kit then Position, so a change of Kit starts a new
                    // MC5 line and every further row of the same kit appends "*BinNo" to the open
                    // line.
                    if (KitNo != myReader["Kit"].ToString())
                    {
                        // The previous kit line is left open for more bins, so its "\r" is only
                        // written once the next kit begins; "000" marks that no kit has been
                        // started yet.
                        if (KitNo != "000")
                        {
                            // Ends the previous kit's line just before the next kit's lines begin.
                            kits.Append(string.Format("\r"));
                        }

                        // The Kit column doubles as the position in the kit list: kits 1 to
                        // BinStart-1 that have no bins get an empty "MC5*KIT*nnn" line first.
                        // Example: rows for kits 003 then 007 emit KIT*001, KIT*002 before 003,
                        // then KIT*004 to KIT*006 before 007. A Kit value that is not numeric
                        // throws here and ends the whole kit message.
                        BinStart = System.Convert.ToInt32(myReader["Kit"].ToString());
                        // No gap lines are written when the kit follows straight after the last
                        // one written.
                        if (ProductStart < BinStart)
                        {
                            AmountFill = BinStart - ProductStart;
                            for (int i = 0; i < AmountFill; i++)
                            {
                                // Kit numbers are padded to three digits by hand: 5 becomes "005",
                                // 12 becomes "012". Values of 100 or more would come out as four
                                // digits.
                                if ((ProductStart + i) < 10)
                                {
                                    kits.Append(string.Format("MC5*KIT*{0}\r", "00" + (ProductStart + i).ToString()));
                                }
                                else
                                {
                                    kits.Append(string.Format("MC5*KIT*{0}\r", "0" + (ProductStart + i).ToString()));
                                }
                            }
                        }
                        // This line uses the Kit text exactly as the reader gives it, while gap
                        // and padding lines are padded by hand.
                        KitNo = myReader["Kit"].ToString();
                        // Left without its \r so later rows of the same kit can append their bins.
                        kits.Append(string.Format("MC5*KIT*{0}*{1}", KitNo, myReader["BinNo"].ToString()));
                        // The next gap fill starts after this kit, so kits between this one and
                        // the next listed kit are written as empty lines.
                        ProductStart = BinStart + 1;
                    }
                    else
                    {
                        // Adds one more bin to the open line of the current kit.
                        kits.Append(string.Format("*{0}", myReader["BinNo"].ToString()));
                    }
                }

                // ProductStart moves off 1 only once a kit row was read, so this closes the last
                // open kit line; with no rows nothing is closed.
                if (ProductStart != 1)
                {
                    // Without this, the last kit's line would run straight into the first padding
                    // line.
                    kits.Append(string.Format("\r"));
                }

                // Pads the list with empty kits up to 025, inclusive. Example: last kit 020 gives
                // ProductStart 21, AmountFill 4, and lines for KIT*021 to KIT*025. A kit at 025 or
                // above produces no padding.
                if (ProductStart <= 25)
                {
                    AmountFill = 25 - ProductStart;

                    // With no kit rows ProductStart is still 1, so AmountFill is 24 and this loop,
                    // which includes its end value, writes KIT*001 to KIT*025, 25 lines.
                    for (int i = 0; i <= AmountFill; i++)
                    {

                        if ((ProductStart + i) < 10)
                        {
                            kits.Append(string.Format("MC5*KIT*{0}\r", "00" + (ProductStart + i).ToString()));
                        }
                        else
                        {
                            kits.Append(string.Format("MC5*KIT*{0}\r", "0" + (ProductStart + i).ToString()));
                        }

                    }
                }

                // Closed after the padding, which needs no reader. On an exception the catch
                // closes the connection and the text built so far is returned.
                myReader.Close();
                mySqlConnection.Close();
            }

            catch (System.Exception e)
            {
                string errorMsg = "Connection to database failed.";
                log.ErrorFormat(errorMsg + ": {0}", e);
                mySqlConnection.Close();
            }
            return kits.ToString();
        }

        /// <summary>
        /// Returns empty text, adding no record.
        /// </summary>
        private string Build_DrawerKeeperNo_DEXConfigurationMsg(int machineNo)
        {
            StringBuilder drawerKeeper = new StringBuilder();
            return drawerKeeper.ToString();
        }

        /// <summary>
        /// Returns empty text for any machine number.
        /// </summary>
        private string Build_NetworkConnection_DEXConfigurationMsg(int machineNo)
        {
            StringBuilder networkConnection = new StringBuilder();
            return networkConnection.ToString();
        }
        #endregion
    }
}
