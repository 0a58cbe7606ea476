using System;
using System.Collections.Generic;
using System.Linq;

namespace BYOBServiceInputsSets
{
    /// <summary>
    /// The class which correctly manages the cemenitiosu materials in the mixture, and designates how many materials exist within the mixture
    /// and how many can be added
    /// </summary>
    public class CementitiousMaterialList
    {
        /// <summary>
        /// the list of defined cementitious meterails within a mixture
        /// </summary>
        public List<CementitiousMaterial> CMList = new List<CementitiousMaterial>();

        /// <summary>
        /// Constructor for the cementitious material list object with parameters
        /// </summary>
        /// <param name="cmlist"></param>
        public CementitiousMaterialList(List<CementitiousMaterial> cmlist)
        {
            // Stores the caller's list by reference, unlike assign_cmlist, which copies each item.
            CMList = cmlist;
        }

        /// <summary>
        /// Constructor for the cementitiousmaterilal list object without parameters specificed.
        /// </summary>
        public CementitiousMaterialList()
        {
        }

        /// <summary>
        /// Method to add a pre initialized supplementary cementitious material to a cementitious material object in the list of materials.
        /// The material cannot already exist in the cementitious material list.
        /// </summary>
        /// <param name="scms"></param>
        public void add_SCM(CementitiousMaterial scms)
        {
            if (CMList != null)
            {
                // Contains compares by reference here, and every item added is a new copy, so the
                // passed object is never found; two entries of the same SCM type are not rejected.
                if (CMList.Contains(scms).Equals(false))
                {
                    CementitiousMaterial item = new CementitiousMaterial();
                    item.assignCM(scms.getSCM(), scms.getpercent());
                    CMList.Add(item);
                }
            }
            else
            {
                // Only the SCM is copied on this branch, so the first item added to a null list
                // keeps Percent 0 rather than the passed percent.
                CMList = new List<CementitiousMaterial>();
                CementitiousMaterial item2 = new CementitiousMaterial();
                item2.scm.assignSCM(scms.getSCM());
                CMList.Add(item2);
            }
        }

        /// <summary>
        /// Method to remove a pre intitialized cemetitioius material from the list
        /// </summary>
        /// <param name="scms"></param>
        public void delete_SCM(CementitiousMaterial scms)
        {
            CMList.Remove(scms);
            CMList.TrimExcess();
        }

        /// <summary>
        /// Method to get the number of cementitious materials in the cementitious material list
        /// </summary>
        /// <returns></returns>
        public int getCount()
        {
            return CMList.Count();
        }

        /// <summary>
        /// Method to manage the list and specifically clear the list of SCMs and then reallocate them to the list of SCMS, basically refresh the cmlist based off of 
        /// a pre defined list of cementitious materials
        /// </summary>
        /// <param name="cmlist"></param>
        public void assign_cmlist(List<CementitiousMaterial> cmlist)
        {
            // The list is cleared first, so passing this object's own CMList empties it and
            // nothing is added back.
            this.CMList.Clear();
            for (int i = 0; i < cmlist.Count; i++)
            {
                add_SCM(cmlist[i]);
            }
        }

        /// <summary>
        /// method to assign the existing cementitioius materials to the cementitious material list if and only if they match the actual cmlist and then to assign all cmlist materials
        /// that do not exist to have a value of 0
        /// </summary>
        /// <param name="default_cmlist"></param>
        public void assign_cmlist_Initially(List<CementitiousMaterial> default_cmlist)
        {
            CementitiousMaterial cm = new CementitiousMaterial();
            // The current materials are copied out before the list is cleared, because clearing
            // destroys the values being matched against.
            CementitiousMaterialList ungefiltert = new CementitiousMaterialList();
            ungefiltert.assign_cmlist(this.CMList);
            this.CMList.Clear();

            for (int i = 0; i < default_cmlist.Count; i++)
            {
                // Every default material starts at 0 percent and takes the existing percent only
                // when an entry of the same SCM type is found; if several match, the last one
                // wins.
                cm.assignCM(default_cmlist[i]);
                cm.assignPercent(0);

                for (int j = 0; j < ungefiltert.CMList.Count; j++)
                {
                    if (ungefiltert.CMList[j].scm.getSCMType() == default_cmlist[i].scm.getSCMType())
                    {
                        cm.assignCM(ungefiltert.CMList[j]);
                    }
                }

                // cm is reused on each pass; this works only because add_SCM stores a copy rather
                // than cm itself.
                add_SCM(cm);
            }
        }
    }
}
