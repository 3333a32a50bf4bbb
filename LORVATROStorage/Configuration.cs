/*
 * Packs a configuration XML and the files it references into a zip archive, and unpacks such an
 * archive again using DotNetZip. To save, the public StoreConfigurationIntoZipFile reads the XML's
 * "Configuration" table and gathers existing file paths from selected columns into one list. That
 * list is passed by ref to the private overload, which adds the files referenced by a nested
 * configuration XML one level deep. StoreConfiguration then writes every collected file flat at
 * the archive root. To load, LoadConfiguration extracts only those entries that resolve inside the
 * output directory and picks the main configuration file by name. It then rewrites the paths
 * stored in each extracted "config_" XML so they point at the extracted copies.
 */
using System;
using System.Data;
using System.IO;
using System.Collections;

using Ionic.Zip;

namespace LORVATRO.Storage
{
    /// <summary>
    /// This class is used to store the configuration (tabs)
    /// </summary>
    public class Configuration
    {
        /// <summary>
        /// Adds exactly two files at the archive root, using an empty directory path inside the
        /// zip, and saves to OutFile. Any exception from adding or saving gives false.
        /// </summary>
        public bool StoreConfiguration(string InputFile1, string InputFile2, string OutFile)
        {
            try
            {
                ZipFile zip = new ZipFile();

                zip.AddFile(InputFile1,"");
                zip.AddFile(InputFile2, "");

                zip.Save(OutFile);

                zip.Dispose();
            }
            catch(System.Exception e1)
            {
                return false;
            }
            return true;
        }
        public bool StoreConfigurationIntoZipFile(string ConfigurationFile, string ConfigurationFileXML)
        {
            string FileName = "";

            // The configuration XML itself goes in first, so it is always the first archive entry.
            // Every later path is added only if it is not already in the list.
            ArrayList aFile = new ArrayList();
            aFile.Add(ConfigurationFileXML);

            if (File.Exists(ConfigurationFileXML))
            {
                DataSet ds = new DataSet();
                ds.ReadXml(ConfigurationFileXML);

                DataTable dt = ds.Tables["Configuration"];
                if (dt != null)
                {
                    // FileName is not reset per column. A column matching none of the name tests
                    // re-checks the last matched value, and the IndexOf test below then skips it
                    // as already present.
                    for (int i = 0; i <= dt.Rows.Count - 1; i++)
                    {
                        //tab 
                        for (int ii = 0; ii <= dt.Columns.Count - 1; ii++)
                        {
                            if (dt.Columns[ii].ColumnName.StartsWith("tab_"))
                            {
                                FileName = dt.Rows[i][ii].ToString();
                            }
                            if (dt.Columns[ii].ColumnName.StartsWith("received_tab_"))
                            {
                                FileName = dt.Rows[i][ii].ToString();
                            }

                            // A column ending in FileNameXMLConfig names a nested configuration
                            // XML. The files it references are appended before the nested XML
                            // itself, which is added by the existence check below.
                            if (dt.Columns[ii].ColumnName.EndsWith("FileNameXMLConfig"))
                            {
                                FileName = dt.Rows[i][ii].ToString();
                                StoreConfigurationIntoZipFile(FileName, ref aFile);
                            }
                            
                            if (dt.Columns[ii].ColumnName.EndsWith("FileNameXSL"))
                            {
                                FileName = dt.Rows[i][ii].ToString();
                            }
                            // For example, a tab_1 cell "C:\a.xml" that exists is appended once,
                            // and a later row with the same string is skipped. ArrayList.IndexOf
                            // uses string equality, so a path differing only in letter case counts
                            // as a new entry.
                            if (File.Exists(FileName))
                            {
                                if (aFile.IndexOf(FileName) == -1)
                                {
                                    aFile.Add(FileName);
                                }
                            }
                        }
                    }
                }
                ds.Dispose();
                
                // The result of saving is returned, and a missing XML file returns false.
                return StoreConfiguration(aFile, ConfigurationFile);
            }
            return false;
        }
        /// <summary>
        /// Unlike the public method, this treats every cell as a candidate path whatever its column
        /// name, and it does not descend into further nested files. Any exception ends the scan
        /// silently, leaving the entries already added in aFile.
        /// </summary>
        private void StoreConfigurationIntoZipFile(string ConfigurationFileXML, ref ArrayList aFile)
        {
            try
            {
                string FileName;
                if (File.Exists(ConfigurationFileXML))
                {
                    DataSet ds = new DataSet();
                    ds.ReadXml(ConfigurationFileXML);

                    DataTable dt = ds.Tables["Configuration"];
                    if (dt != null)
                    {
                        for (int i = 0; i <= dt.Rows.Count - 1; i++)
                        {
                            for (int ii = 0; ii <= dt.Columns.Count - 1; ii++)
                            {
                                FileName = dt.Rows[i][ii].ToString();            
                                if (File.Exists(FileName))
                                {
                                    if (aFile.IndexOf(FileName) == -1)
                                    {
                                        aFile.Add(FileName);
                                    }
                                }
                            }
                        }
                    }
                    ds.Dispose();
                    
                }
            }
            catch (System.Exception e1)
            {
                
            }
        }
        /// <summary>
        /// Each file is added with an empty in-archive directory, so entries are stored by file
        /// name alone at the root. Any exception while adding or saving returns false.
        /// </summary>
        public bool StoreConfiguration(ArrayList aInputFile, string OutFile)
        {
            try
            {
                ZipFile zip = new ZipFile();

                for (int i = 0; i <= aInputFile.Count - 1; i++)
                {
                    zip.AddFile(aInputFile[i].ToString(), "");
                }

                zip.Save(OutFile);

                zip.Dispose();
                return true;
            }
            catch (System.Exception e1)
            {
                return false;
            }

        }
        /// <summary>
        /// Returns false only when opening or extracting the archive throws. Errors in the later
        /// path-rewriting pass are not caught here. aOutputFiles receives entry names as stored in
        /// the zip, not full paths, and OutputConfigFile is set only when one of the naming rules
        /// below matches.
        /// </summary>
        public bool LoadConfiguration(string InputZipFile, ref ArrayList aOutputFiles, string OutputDirectory, ref string OutputConfigFile)
        {
            string FileName = "";
            string FileName2 = "";
            ArrayList aXMLConfig = new ArrayList();

            try
            {
                ZipFile zip;
                zip = ZipFile.Read(InputZipFile);
                string FileNameZip = System.IO.Path.GetFileName(InputZipFile.ToUpper().Replace(".ZIP",""));
                foreach (ZipEntry e in zip)
                {
                    // Entries whose resolved target would fall outside OutputDirectory, such as
                    // names containing "..\", are neither extracted nor listed.
                    if (!IsInsideDirectory(OutputDirectory, e.FileName))
                    {
                        continue;
                    }

                    e.Extract(OutputDirectory, ExtractExistingFileAction.OverwriteSilently);

                    aOutputFiles.Add(e.FileName);

                    string EntryNameUpper = e.FileName.ToUpper();
                    
                    //get config file
                    if (FileName == "")
                    {
                        // Only while no configuration file has been chosen, the first entry whose
                        // base name contains the archive's base name (both uppercased) is picked.
                        // For example, in "Setup.zip", the entry "setup_tabs.xml" contains "SETUP"
                        // and is chosen.
                        if (System.IO.Path.GetFileNameWithoutExtension(EntryNameUpper).ToUpper().IndexOf(System.IO.Path.GetFileNameWithoutExtension(InputZipFile.ToUpper())) > -1)
                        {
                            FileName = e.FileName;
                            OutputConfigFile = OutputDirectory + "\\" + FileName;
                        }
                    }
                    // An entry with exactly the archive's base name and a .config extension
                    // overrides an earlier pick, e.g. "Setup.config" inside "Setup.zip".
                    if ((System.IO.Path.GetFileNameWithoutExtension(EntryNameUpper) == System.IO.Path.GetFileNameWithoutExtension(InputZipFile.ToUpper())) && (System.IO.Path.GetExtension(e.FileName).ToUpper() == ".CONFIG"))
                    {
                        FileName = e.FileName;
                        OutputConfigFile = OutputDirectory + "\\" + FileName;
                    }
                    
                    //obtain configuration files of tabs
                    if (e.FileName.StartsWith("config_"))
                    {
                        aXMLConfig.Add(e.FileName);
                    }

                    // The special pair "config_last.xml" inside "CONFIG_LAST.ZIP" always becomes
                    // the configuration file. The entry name is compared case-sensitively, while
                    // the archive name is compared after uppercasing.
                    if ((e.FileName == "config_last.xml") && (System.IO.Path.GetFileName(InputZipFile).ToUpper() == "CONFIG_LAST.ZIP"))
                    {
                        FileName = e.FileName;
                        OutputConfigFile = OutputDirectory + "\\" + FileName;
                    }
                }
                zip.Dispose();
                zip = null;

            }
            catch (System.Exception e1)
            {
                return false;
            }

            //modify for loading all xml files
            for (int i = 0; i <= aXMLConfig.Count - 1; i++)
            {
                FileName2 = aXMLConfig[i].ToString();
                if (FileName2.Length > 0)
                {
                    FileName2 = OutputDirectory + "\\" + FileName2;

                    //open the file and all files of tabs to proper directory
                    StreamReader sr = new StreamReader(FileName2);
                    string txtConfig = sr.ReadToEnd();
                    sr.Close();

                    DataSet ds = new DataSet();
                    ds.ReadXml(FileName2);

                    DataTable dt = ds.Tables["Configuration"];
                    if (dt != null)
                    {
                        for (int i2 = 0; i2 <= dt.Rows.Count - 1; i2++)
                        {
                            //tabRequestFirst
                            for (int ii = 0; ii <= dt.Columns.Count - 1; ii++)
                            {
                                if (dt.Columns[ii].ColumnName.StartsWith("tabRequestFirst"))
                                {
                                    // Only the file-name part of the stored path locates the
                                    // extracted copy. For example, "C:\old\tab1.xml" becomes
                                    // OutputDirectory + "\tab1.xml", and if that file exists,
                                    // every occurrence of the old string anywhere in the text is
                                    // replaced.
                                    FileName = System.IO.Path.GetFileName(dt.Rows[i2][ii].ToString());
                                    if (FileName.Length > 0)
                                    {
                                        FileName = OutputDirectory + "\\" + FileName;
                                        if (File.Exists(FileName))
                                        {
                                            //write the file to the right hand position
                                            txtConfig = txtConfig.Replace(dt.Rows[i2][ii].ToString(), FileName);
                                        }
                                    }
                                    // Continuing here means each column is handled by at most one
                                    // of the prefix branches.
                                    continue;
                                }
                                if (dt.Columns[ii].ColumnName.StartsWith("tab_"))
                                {
                                    FileName = System.IO.Path.GetFileName(dt.Rows[i2][ii].ToString());
                                    if (FileName.Length > 0)
                                    {
                                        FileName = OutputDirectory + "\\" + FileName;
                                        if (File.Exists(FileName))
                                        {
                                            //write the file to the right hand position
                                            txtConfig = txtConfig.Replace(dt.Rows[i2][ii].ToString(), FileName);
                                        }
                                    }
                                    continue;
                                }
                                // This prefix also covers received_tab_ columns written by the
                                // save path.
                                if (dt.Columns[ii].ColumnName.StartsWith("received_"))
                                {
                                    FileName = System.IO.Path.GetFileName(dt.Rows[i2][ii].ToString());
                                    if (FileName.Length > 0)
                                    {
                                        FileName = OutputDirectory + "\\" + FileName;
                                        if (File.Exists(FileName))
                                        {
                                            //write the file to the right hand position
                                            txtConfig = txtConfig.Replace(dt.Rows[i2][ii].ToString(), FileName);
                                        }
                                    }
                                    continue;
                                }

                            }
                        }
                        // The file is rewritten only when a Configuration table exists; otherwise
                        // it is left as extracted.
                        StreamWriter sw = new StreamWriter(FileName2);
                        sw.Write(txtConfig);
                        sw.Close();
                    }
                    ds.Dispose();

                }
            }

            return true;

        }

        /// <summary>
        /// A null or empty base means the current directory. A separator is appended so that
        /// "C:\out" does not match a sibling such as "C:\out2\x". The comparison ignores case, and
        /// any path error, such as invalid characters, returns false, so the entry is skipped.
        /// </summary>
        private static bool IsInsideDirectory(string baseDirectory, string entryName)
        {
            try
            {
                string basePath = Path.GetFullPath(string.IsNullOrEmpty(baseDirectory) ? "." : baseDirectory);
                if (!basePath.EndsWith(Path.DirectorySeparatorChar.ToString()))
                {
                    basePath += Path.DirectorySeparatorChar;
                }
                string targetPath = Path.GetFullPath(Path.Combine(basePath, entryName));
                return targetPath.StartsWith(basePath, StringComparison.OrdinalIgnoreCase);
            }
            catch (System.Exception)
            {
                return false;
            }
        }
    
    }
}
