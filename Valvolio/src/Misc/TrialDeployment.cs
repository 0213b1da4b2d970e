/*
 * Keeps the usage record for a trial install in one encrypted, hidden file in the user's Personal
 * folder, named after DeploymentName. The record holds a deployment time, run and trial counters,
 * the names of the files shipped with the install, and the names of files used under the trial,
 * capped at MaxTrialFiles. File names are kept as lowercase name.ext, so lookups ignore directory
 * and case. Open and Save read and write the same line layout through Encryption with the same
 * key, so any change to one must be mirrored in the other.
 */
using System;
using System.Collections.Generic;
using System.Globalization;
using System.IO;
using Valvolio;

namespace Valvolio.Misc
{
    public class TrialDeployment
    {
        /// <summary>
        /// This is the key handed to Encryption by both Save and Open, so a saved file is read back
        /// with the same key it was written with.
        /// </summary>
        const string pwd = "ENCRYPTION_KEY_PLACEHOLDER";

        #region Constructors

        public TrialDeployment (string deploymentName)
        {
            this.DeploymentName = deploymentName;
            this.RunCount = 0;
            this.TrialCount = 0;
            this.DeploymentTime = DateTime.Now;
            this.DeploymentFiles = new List<string>();
            this.TrialFiles = new List<string>();
            // Zero counts and an empty trial list describe a new deployment until Open loads a
            // saved one.
            this.MaxTrialFiles = 10;
        }

        #endregion

        #region Properties

        public string DeploymentName { get; set; }

        public string DeploymentFileName
        {
            get
            {
                // location is not configurable so the file can be found each time
                return Funcs.AssembleFileName(System.Environment.GetFolderPath(Environment.SpecialFolder.Personal), this.DeploymentName, "sys");
            }
        }

        public int RunCount { get; internal set; }

        public int TrialCount { get; internal set; }

        public DateTime DeploymentTime { get; set; }

        public List<string> DeploymentFiles { get; set; }

        public int MaxTrialFiles { get; set; }

        public List<string> TrialFiles { get; set; }

        public bool Exists
        {
            get
            {
                return File.Exists(this.DeploymentFileName);
            }
        }
        #endregion Properties

        #region Methods

        /// <summary>
        /// Replaces DeploymentFiles with the files directly in path, not in its subfolders, each as
        /// lowercase name.ext.
        /// </summary>
        public void InitializeDeploymentFiles(string path)
        {
            string FileDir = "";
            string FName = "";
            string FExt = "";

            this.DeploymentFiles = new List<string>();
            string[] fileList = Directory.GetFiles(path);
            foreach (string file in fileList)
            {
                Funcs.SplitFileName(file, ref FileDir, ref FName, ref FExt);
                this.DeploymentFiles.Add(FName.ToLower() + "." + FExt.ToLower());
            }
        }

        /// <summary>
        /// Returns true when the name matches a shipped file or one already recorded, so such files
        /// never use up a trial slot.
        /// </summary>
        public bool IsTrialFile(string fileName)
        {
            string fileDir = "";
            string fName = "";
            string fExt = "";
            Funcs.SplitFileName(fileName, ref fileDir, ref fName, ref fExt);

            string tmp = fName.ToLower() + "." + fExt.ToLower();
            return (this.TrialFiles.Contains(tmp) || this.DeploymentFiles.Contains(tmp));
        }

        public void AddTrialFile(string fileName)
        {
            if (!this.IsTrialFile(fileName))
            {
                string fileDir = "";
                string fName = "";
                string fExt = "";
                // New names are refused once the list holds MaxTrialFiles; with the default of 10,
                // the eleventh distinct file throws.
                if (!(this.TrialFiles.Count < MaxTrialFiles))
                    throw new Exception("Trial expired.");

                Funcs.SplitFileName(fileName, ref fileDir, ref fName, ref fExt);
                this.TrialFiles.Add(fName.ToLower() + "." + fExt.ToLower());
            }
        }

        public void IncrementRunCount()
        {
            RunCount++;
        }

        public void IncrementTrialCount()
        {
            TrialCount++;
        }

        public void Save()
        {
            BinaryWriter wtr = null;
            StringWriter txtData;
            Encryption en = new Encryption(pwd);

            // can't count on it not being there
            try
            {
                File.Delete(this.DeploymentFileName);
            }
            catch
            {
            }

            try
            {
                // Line layout: the time as MM/dd/yyyy HH:mm:ss in the invariant culture, the run
                // and trial counts zero-padded to ten digits, then each list as a count line
                // followed by one name per line.
                txtData = new StringWriter();
                txtData.WriteLine(this.DeploymentTime.ToString("MM/dd/yyyy HH:mm:ss", CultureInfo.InvariantCulture));
                txtData.WriteLine(this.RunCount.ToString("0000000000"));
                txtData.WriteLine(this.TrialCount.ToString("0000000000"));
                txtData.WriteLine(this.DeploymentFiles.Count);
                foreach (string file in this.DeploymentFiles)
                    txtData.WriteLine(file);

                txtData.WriteLine(this.TrialFiles.Count);
                foreach (string file in this.TrialFiles)
                    txtData.WriteLine(file);

                // FileMode.Create truncates the file if the delete above did not remove it.
                wtr = new BinaryWriter(new FileStream(this.DeploymentFileName, FileMode.Create));
                wtr.Write(en.Encrypt(txtData.ToString()));
            }
            catch (Exception ex)
            {
                throw ex;
            }
            finally
            {
                // Close the stream.
                if (wtr != null)
                {
                    wtr.Close();
                }
            }

            // if it fails, it's a hidden security thing
            try
            {
                // Hiding happens after the stream has been closed in the finally block above.
                File.SetAttributes(this.DeploymentFileName, FileAttributes.Hidden);
            }
            catch
            {
            }
        }

        public void Open()
        {
            BinaryReader rdr = null;
            string txtData;
            Encryption en = new Encryption(pwd);
            try
            {
                rdr = new BinaryReader(new FileStream(this.DeploymentFileName, FileMode.Open));
                // Reads the whole file as one block, matching the single Write in Save.
                txtData = en.Decrypt(rdr.ReadBytes((int)rdr.BaseStream.Length));

                StringReader txtRdr = new StringReader(txtData);
                try
                {
                    // A bad or missing date keeps the current DeploymentTime, which on a fresh
                    // instance is the time of construction.
                    this.DeploymentTime = DateTime.Parse(txtRdr.ReadLine(), CultureInfo.InvariantCulture);
                }
                catch
                {
                }
                // Convert.ToInt32 turns a missing line (null) into 0, while non-numeric text
                // throws.
                this.RunCount = Convert.ToInt32(txtRdr.ReadLine());
                this.TrialCount = Convert.ToInt32(txtRdr.ReadLine());

                // Names are appended to the existing lists, which start empty on a fresh instance.
                int len = Convert.ToInt32(txtRdr.ReadLine());
                while (len-- > 0)
                    this.DeploymentFiles.Add(txtRdr.ReadLine());

                len = Convert.ToInt32(txtRdr.ReadLine());
                while (len-- > 0)
                    this.TrialFiles.Add(txtRdr.ReadLine());
            }
            catch (Exception ex)
            {
                throw ex;
            }
            finally
            {
                // Close the stream.
                if (rdr != null)
                {
                    rdr.Close();
                }
            }
        }
        #endregion
    }
}
