/*
 * Turns each match of the CUBE tag pattern into a typed definition record, and keeps the records
 * in a list that can be searched by name without regard to case. The constructor reads the first
 * group to pick the kind and the custom flag. It then maps the numbered groups a2 to a7 onto
 * fields whose meaning depends on the kind, while custom items keep only a name.
 * ParseCubeDefinition fills the list, and the cube handlers read it to decide what to add to or
 * remove from a cube.
 */
using System;
using System.Collections.Generic;
using System.Text.RegularExpressions;

namespace DynCube
{
    /// <summary>
    /// The kind decides which tag groups the constructor reads and which handler acts on the item.
    /// </summary>
    public enum CubeDefinitionType { Dimension, Measure, CalcMember };

    public class CubeDefinitionItem
    {
        CubeDefinitionType meType;
        bool mbCustom;
        string msName;
        string msSourceCol;
        string msDimName = null;
        string msAttrName = null;
        string msFactTableName;
        string msFormat = null;
        string msMeasGroup = null;
        string msAggType = null;
        string msFormula = null;

        /// <summary>
        /// Throws InvalidOperationException when the match failed or when the first group names no
        /// known kind. Fields a kind does not read stay null, while optional groups the pattern
        /// left unmatched give the empty string.
        /// </summary>
        public CubeDefinitionItem(Match mat)
        {
            if (mat.Success)
            {
                string sType = mat.Groups["a1"].Value.ToLower();
                // Kinds are tested by substring in this order, so a first group of
                // "CustomDimension" yields a custom Dimension.
                if (sType.IndexOf("dimension") >= 0)
                    meType = CubeDefinitionType.Dimension;
                else if (sType.IndexOf("measure") >= 0)
                    meType = CubeDefinitionType.Measure;
                else if (sType.IndexOf("calcmember") >= 0)
                    meType = CubeDefinitionType.CalcMember;
                else
                    throw new InvalidOperationException("Unknown action type passed to CUBE tag.");

                // Custom items are skipped by every handler when creating objects, but their names
                // still count in ContainsName, so cube objects with those names are kept.
                mbCustom = (sType.IndexOf("custom") >= 0);

                if (mbCustom)
                {
                    msName = mat.Groups["a2"].Value;
                }
                else
                {
                    switch (meType)
                    {
                        case CubeDefinitionType.Dimension:
                            // Dimension layout: a2 cube dimension name, a3 fact column, a4 fact
                            // table, a5 database dimension, a6 extra attribute, a7 measure group.
                            msName = mat.Groups["a2"].Value;
                            msSourceCol = mat.Groups["a3"].Value;
                            msFactTableName = mat.Groups["a4"].Value;
                            msDimName = mat.Groups["a5"].Value;
                            msAttrName = mat.Groups["a6"].Value;
                            msMeasGroup = mat.Groups["a7"].Value;
                            break;
                        case CubeDefinitionType.Measure:
                            // For a measure the name doubles as the fact column; a3 is the fact
                            // table, a4 the group, a5 the format and a6 the aggregation.
                            msName = mat.Groups["a2"].Value;
                            msSourceCol = mat.Groups["a2"].Value;
                            msFactTableName = mat.Groups["a3"].Value;
                            msMeasGroup = mat.Groups["a4"].Value;
                            msFormat = mat.Groups["a5"].Value;
                            msAggType = mat.Groups["a6"].Value;
                            break;
                        case CubeDefinitionType.CalcMember:
                            // a3 is the MDX expression placed after AS and a4 the optional format
                            // string.
                            msName = mat.Groups["a2"].Value;
                            msFormula = mat.Groups["a3"].Value;
                            msFormat = mat.Groups["a4"].Value;
                            break;
                    }
                }
            }
            else
                throw new InvalidOperationException("Invalid CUBE tag format.");
        }

        public CubeDefinitionType DefinitionType { get { return meType; } }
        public bool IsCustom { get { return mbCustom; } }
        public string Name { get { return msName; } }
        public string DimensionName { get { return msDimName; } }
        public string SourceColumn { get { return msSourceCol; } }
        public string FactTableName { get { return msFactTableName; } }
        public string FormatString { get { return msFormat; } }
        public string MeasureGroupName { get { return msMeasGroup; } }
        public string AggregationType { get { return msAggType; } }
        public string AttributeName { get { return msAttrName; } }
        public string Formula { get { return msFormula; } }
    }

    public class CubeDefinitionCollection : List<CubeDefinitionItem>
    {
        /// <summary>
        /// Linear scan over items of every kind, comparing names without regard to case, so "Sales"
        /// and "SALES" count as the same name.
        /// </summary>
        public bool ContainsName(string sName)
        {
            foreach (CubeDefinitionItem cdi in this)
            {
                if (String.Compare(cdi.Name, sName, true) == 0)
                    return true;
            }

            return false;
        }
    }
}
