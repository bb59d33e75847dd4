/*
 * Keeps the customer location tree in the shared AttributeValues table in step with edits, where
 * each row points to its parent through ParentAttributeValueNo and the first "Customer Name" row
 * is the root. Both write methods take a path given leaf first, reverse it, start at the root row
 * and go down one level per entry, finding each child by parent number and value.
 * AddOrUpdateLocation renames the leaf or adds rows for levels that are not found. DeleteLocation
 * removes the deepest node only when every level of the path is found. The two lookup methods pass
 * their calls straight to the shared data set singleton.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using System.Reflection;
using log4net;
using PRIDALIN.KeeperCare.Domain;
using PRIDALIN.KeeperCare.Domain.PRIDALINDataSetTableAdapters;

namespace PRIDALIN.KeeperCare.Business
{
    /// <summary>
    /// AttributeValueBus Class file
    /// </summary>
    public class AttributeValueBus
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
        /// Gets Attribute Value
        /// </summary>
        /// <param name="attribute">Attribute</param>
        /// <returns>Attribute Value</returns>
        public string GetAttributeValue(string attribute)
        {
            return pridalinDataSetSingleton.GetAttributeValue(attribute);
        }

        /// <summary>
        /// Gets Attribute Value Children
        /// </summary>
        /// <param name="attribute">Attribute</param>
        /// <returns>Attribute Value</returns>
        public List<string> GetAttributeValueChildren(string attribute)
        {
            return pridalinDataSetSingleton.GetAttributeValueChildren(attribute);
        }

        /// <summary>
        /// Add or update Customer Location by AttributeValues
        /// </summary>
        /// <param name="oldValue">old location</param>
        /// <param name="newValue">new location</param>
        /// <param name="ancestors">Customer Location and its ancestors</param>
        public void AddOrUpdateLocation(string oldValue, string newValue, List<String> ancestors)
        {
            // Reverse works in place, so the caller's list is left root first after this call.
            // Index 0 is then the customer name and the last entry is the location being edited.
            // An empty list does nothing.
            ancestors.Reverse();
            if (ancestors.Count > 0)
            {
                // get customer name
                int attributeNo = pridalinDataSetSingleton.GetAttributeNo("Customer Name");
                int attributeValueNo = -1;

                // A negative attribute number means no "Customer Name" attribute was found, and
                // the method then returns without changes.
                if (attributeNo > -1)
                {
                    string filter = string.Format("[AttributeNo] = {0}", attributeNo);
                    // Only the first row with this attribute number is used as the root of the
                    // tree, so every path starts from that one node.
                    PRIDALINDataSet.AttributeValuesRow[] rows = (PRIDALINDataSet.AttributeValuesRow[])this.pridalinDataSetSingleton.PRIDALINDataSet.AttributeValues.Select(filter);

                    if (rows.Length != 0)
                    {
                        PRIDALINDataSet.AttributeValuesRow av = rows[0];

                        if (av != null)
                        {
                            attributeValueNo = av.AttributeValueNo;
                            // When the root's stored value differs from the first path entry, the
                            // root is given newValue and sent to Update_AttributeValues at once.
                            if (!ancestors[0].Equals(av.Value))
                            {
                                av.Value = newValue;
                                pridalinDataSetSingleton.Update_AttributeValues();
                            }

                            int parentAttributeValueNo = attributeValueNo;
                            // get root of customer location: 
                            for (int i = 1; i < ancestors.Count; i++)
                            {
                                // Single quotes are doubled so that a quote inside a name stays
                                // part of the string literal in the DataTable filter expression,
                                // and a null entry is matched as an empty string.
                                filter = string.Format("[ParentAttributeValueNo] = {0} AND [Value] = '{1}'", parentAttributeValueNo, (ancestors[i] ?? string.Empty).Replace("'", "''"));
                                if (i == ancestors.Count - 1)
                                {
                                    // At the last level the lookup uses oldValue, so the leaf is
                                    // found under its current stored name. For example, the list
                                    // ["Room 9", "Building A", "Acme"] becomes ["Acme", "Building
                                    // A", "Room 9"]; step 1 finds "Building A" under Acme's
                                    // number, and step 2 looks for oldValue "Room 5" under
                                    // Building A's number.
                                    filter = string.Format("[ParentAttributeValueNo] = {0} AND [Value] = '{1}'", parentAttributeValueNo, (oldValue ?? string.Empty).Replace("'", "''"));
                                }
                                rows = (PRIDALINDataSet.AttributeValuesRow[])pridalinDataSetSingleton.PRIDALINDataSet.AttributeValues.Select(filter);

                                if (rows.Length != 0)
                                {
                                    // update the AttributeValue of ancestors[i]
                                    av = rows[0];
                                    if (av != null)
                                    {
                                        parentAttributeValueNo = av.AttributeValueNo;
                                        // Intermediate levels were matched on ancestors[i], so
                                        // they are never renamed here. Only a leaf whose stored
                                        // oldValue differs from the last path entry gets newValue
                                        // and a new LastModified; in the example "Room 5" becomes
                                        // newValue.
                                        if (!ancestors[i].Equals(av.Value))
                                        {
                                            av.Value = newValue;
                                            av.LastModified = System.DateTime.Now;
                                            pridalinDataSetSingleton.Update_AttributeValues();
                                        }
                                    }
                                }
                                else
                                {
                                    #region add
                                    // add the new value
                                    attributeNo = pridalinDataSetSingleton.GetAttributeNo("Customer Location");
                                    // The attribute type depends on the total path length and not
                                    // on i. With two entries (customer and location) the row is a
                                    // Customer Location. With three or more entries, any level
                                    // that is missing is added as a Customer Department.
                                    if (ancestors.Count > 2)
                                    {
                                        attributeNo = pridalinDataSetSingleton.GetAttributeNo("Customer Department");
                                    }
                                    // A failure while adding is logged and the loop goes on with
                                    // the next level, so the caller gets no exception from this
                                    // block.
                                    try
                                    {
                                        // add a new AttributeValue
                                        PRIDALINDataSet.AttributeValuesRow avr = pridalinDataSetSingleton.PRIDALINDataSet.AttributeValues.NewAttributeValuesRow();
                                        avr.AttributeNo = attributeNo;
                                        avr.Value = newValue;
                                        avr.ValueType = "string";
                                        avr.ParentAttributeValueNo = parentAttributeValueNo;
                                        avr.ParentEligible = true;
                                        avr.LastModified = System.DateTime.Now;
                                        pridalinDataSetSingleton.PRIDALINDataSet.AttributeValues.AddAttributeValuesRow(avr);
                                        pridalinDataSetSingleton.Update_AttributeValues();
                                    }
                                    catch (Exception ex)
                                    {
                                        log.Error(ex.ToString(), ex);
                                    }
                                    #endregion
                                }
                            }
                        }
                    }
                }
            }
        }

        /// <summary>
        /// Delete the target Customer Location and its sub-nodes
        /// </summary>
        /// <param name="ancestors">Customer Location and its ancestors</param>
        public void DeleteLocation(List<String> ancestors)
        {
            // As in AddOrUpdateLocation, the caller's list is reversed in place so that the walk
            // starts at the customer root.
            ancestors.Reverse();
            if (ancestors.Count > 0)
            {
                // get customer name
                int attributeNo = pridalinDataSetSingleton.GetAttributeNo("Customer Name");
                int attributeValueNo = -1;

                if (attributeNo > -1)
                {
                    string filter = string.Format("[AttributeNo] = {0}", attributeNo);
                    PRIDALINDataSet.AttributeValuesRow[] rows = (PRIDALINDataSet.AttributeValuesRow[])this.pridalinDataSetSingleton.PRIDALINDataSet.AttributeValues.Select(filter);

                    if (rows.Length != 0)
                    {
                        PRIDALINDataSet.AttributeValuesRow av = rows[0];

                        if (av != null)
                        {
                            attributeValueNo = av.AttributeValueNo;

                            int parentAttributeValueNo = attributeValueNo;
                            // get root of customer location: 
                            for (int i = 1; i < ancestors.Count; i++)
                            {
                                // Here every level, the last one included, is matched on its own
                                // path entry. There is no oldValue, so the leaf must be named as
                                // it is stored.
                                filter = string.Format("[ParentAttributeValueNo] = {0} AND [Value] = '{1}'", parentAttributeValueNo, (ancestors[i] ?? string.Empty).Replace("'", "''"));
                                rows = (PRIDALINDataSet.AttributeValuesRow[])pridalinDataSetSingleton.PRIDALINDataSet.AttributeValues.Select(filter);

                                if (rows.Length != 0)
                                {
                                    av = rows[0];
                                    if (av != null)
                                    {
                                        parentAttributeValueNo = av.AttributeValueNo;
                                    }
                                }
                                else
                                {
                                    // the node was never stored: there is nothing to delete
                                    return;
                                }
                            }

                            // delete it
                            pridalinDataSetSingleton.AttributeValuesTableAdapter.Delete(av.AttributeValueNo, av.AttributeNo, av.Value, av.ValueType, av.ParentAttributeValueNo, av.ParentEligible, av.LastModified);
                            // The row has already been deleted through the table adapter using its
                            // current column values. It is also removed from the in-memory table
                            // so that the shared data set no longer holds it.
                            pridalinDataSetSingleton.PRIDALINDataSet.AttributeValues.RemoveAttributeValuesRow(av);
                        }
                    }
                }
            }
        }
    }
}
