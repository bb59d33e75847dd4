using log4net;
using System.Reflection;
using PRIDALIN.KeeperCare.Domain;

namespace PRIDALIN.KeeperCare.Business
{
    /// <summary>
    /// Job Bus Class file
    /// </summary>
    public class JobBus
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
        /// Add new Job
        /// </summary>
        public int AddJob(string job, string location)
        {
            return this.pridalinDataSetSingleton.AddJob(job, location);
        }

        /// <summary>
        /// Verify Job
        /// </summary>
        /// <param name="jobindex">Number of job levels to check</param>
        /// <param name="job1">First job level</param>
        /// <param name="job2">Second job level</param>
        /// <param name="job3">Third job level</param>
        /// <returns>boolean: IsJobValid</returns>
        public bool IsJobValid(int jobindex, string job1,string job2,string job3)
        {
            if ((jobindex == 1) && ((job1 == "") || (job1 == null) )) return false;
            if ((jobindex == 2) && ((job1 == "") || (job1 == null)  || (job2 == "") || (job2 == null) )) return false;
            if ((jobindex == 3) && ((job1 == "") || (job1 == null)  || (job2 == "") || (job2 == null) || (job3 == "")|| (job3 == null) )) return false;
                       
            return this.pridalinDataSetSingleton.IsJobValid(jobindex, job1,job2,job3);
        }

    }//class
}//namespace
