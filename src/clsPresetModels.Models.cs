using System;
using System.Collections;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using System.Runtime.Serialization;
using System.Runtime.Serialization.Formatters.Binary;
using System.Windows.Forms;
using DRALAVIA.Properties;

namespace DRALAVIA
{
    public partial class clsPresetModels
    {
        /// <summary>
        /// Reads user-defined models (*.def: a BinaryFormatter ArrayList holding one clsSystem)
        /// into CollectionOfModels, skipping any whose ModelID is already there. With NoDialog every
        /// file in ModelPath is read, or in the current model folder when ModelPath is empty;
        /// otherwise the user picks one file. Returns false when a file could not be read.
        /// </summary>
        internal static bool Open_Model_Data(ref colModel CollectionOfModels, string Filename = "", bool NoDialog = false, string ModelPath = "")
        {
            var FileList = new List<string>();
            if (NoDialog)
            {
                string Folder = string.IsNullOrEmpty(ModelPath) ? clsCoordination.PathModelInfo : ModelPath;
                if (!Directory.Exists(Folder))
                {
                    return false;
                }
                FileList.AddRange(Directory.GetFiles(Folder, "*.def"));
            }
            else
            {
                using (var ofdOpen = new OpenFileDialog { Title = Resources.baspersistanceOpenDialog, Filter = Resources.basPersistanceDEFFileFilterString, DefaultExt = ".def", AddExtension = true, FileName = Filename })
                {
                    if (ofdOpen.ShowDialog() != DialogResult.OK)
                    {
                        return true;
                    }
                    FileList.Add(ofdOpen.FileName);
                }
            }

            bool Result = true;
            foreach (string ModelFile in FileList)
            {
                ArrayList Data;
                try
                {
                    using (var fs = new FileStream(ModelFile, FileMode.Open, FileAccess.Read))
                    {
                        Data = (ArrayList)new BinaryFormatter().Deserialize(fs);
                    }
                }
                catch (SerializationException ex)
                {
                    // The built-in models are still used; only this file is skipped.
                    MessageBox.Show(string.Format(Resources.baspersistanceReadDataMsgboxValue01, Environment.NewLine, ex.Message), ModelFile, MessageBoxButtons.OK, MessageBoxIcon.Error);
                    Result = false;
                    continue;
                }

                foreach (clsSystem Model in Data.OfType<clsSystem>())
                {
                    if (!CollectionOfModels.ToList().Any(Existing => Existing.ModelID == Model.ModelID))
                    {
                        clsSystem LoadedModel = Model;
                        // MergeModels copies a legacy model from this file.
                        LoadedModel.UDM_FileName = ModelFile;
                        LoadedModel.Dirty = false;
                        CollectionOfModels.add(ref LoadedModel);
                    }
                }
            }
            return Result;
        }

        /// <summary>
        /// When the models changed, asks whether to save them and, on Yes, writes every changed
        /// user-defined model. Returns true when they were saved.
        /// </summary>
        internal static bool OfferSaveModels()
        {
            if (!Program.PresetModels.Dirty)
            {
                return false;
            }
            if (MessageBox.Show(Resources.baspersistanceOfferSaveModels, string.Empty, MessageBoxButtons.YesNo, MessageBoxIcon.Question) != DialogResult.Yes)
            {
                return false;
            }
            Save_Model_Data();
            return true;
        }

        /// <summary>
        /// Writes each changed user-defined model back to the file it came from, or a new one to
        /// "Make Model Range.def" in the model folder.
        /// </summary>
        private static void Save_Model_Data()
        {
            Directory.CreateDirectory(clsCoordination.PathModelInfo);
            foreach (clsSystem Model in Program.PresetModels.ToList().Where(User => !User.IsPrebuilt && (User.Dirty || User.UDM_Modified)))
            {
                string FileName = Model.Model_and_Range_Text + ".def";
                string ModelFile = string.IsNullOrEmpty(Model.UDM_FileName) ? Path.Combine(clsCoordination.PathModelInfo, Program.Clean_Filename(ref FileName)) : Model.UDM_FileName;
                using (var fs = new FileStream(ModelFile, FileMode.Create, FileAccess.Write))
                {
                    new BinaryFormatter().Serialize(fs, new ArrayList { Model });
                }
                Model.UDM_FileName = ModelFile;
                Model.Dirty = false;
                Model.UDM_Modified = false;
            }
            Program.PresetModels.Dirty = false;
        }
    }
}
