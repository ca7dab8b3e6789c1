/*
 * Keeps a list of saved zip-code and fuel-type locations in an XML file, fetches nearby station
 * prices for each one by scraping a web page, and shows the prices or syncs them as notes. The
 * constructor loads or creates the location table in ds and an empty station schema in dsStation,
 * and the Load event then fills lvwItems from ds. The add, edit, remove and check handlers change
 * ds, write it straight back with Save, and mostly redraw the list. GetGasPrices is shared by
 * DisplayPreview, which fills lvwPreview for the selected row, and Synchronize, which writes one
 * note per checked row after clearing the note directory.
 */
using System;
using System.ComponentModel;
using System.Drawing;
using Galsato.Mark.Springfield.Libraries.PluginLibrary;
using System.Data;
using System.IO;
using System.Text;
using System.Windows.Forms;
using System.Reflection;

namespace Galsato.Mark.Springfield.Plugins.GasPricesPlugin
{
    /// <summary>
    /// Plugin page with saved locations in the top pane and a price preview in the bottom pane; the
    /// base class supplies DataPath, iPodDrive, ShowPreview and the progress and message hooks used
    /// here.
    /// </summary>
    public class GasPrices : InternetPlugin
    {
        private IContainer components;
        private SplitContainer splitContainer1;
        /// <summary>
        /// Columns are filled by RefreshData in a fixed order, and the handlers read cells by
        /// position: SubItems[1] is id, [2] fuel code, [3] zip code, [4] fuel type and [5]
        /// description.
        /// </summary>
        internal ListView lvwItems;
        internal ColumnHeader colSelect;
        internal ColumnHeader colId;
        internal ColumnHeader colZipCode;
        internal ColumnHeader colDescription;
        internal ListView lvwPreview;
        internal ColumnHeader colBrand;
        internal ColumnHeader colStation;
        internal ColumnHeader colStreet;
        private ColumnHeader colCityStateZip;
        private ColumnHeader colPrice;
        private ColumnHeader colFuelTypeCode;
        private ColumnHeader colFuleType;
        /// <summary>
        /// Full path of the XML store, set once in AfterInitialize and used by every Save.
        /// </summary>
        private string dbFile;
        /// <summary>
        /// Holds the saved locations, always read and written through Tables[0], whose name records
        /// the product version that last upgraded it.
        /// </summary>
        private DataSet ds;
        /// <summary>
        /// Holds only the stations table schema; GetGasPrices clones it to get an empty table for
        /// each lookup.
        /// </summary>
        private DataSet dsStation;
        /// <summary>
        /// Supplies the localized message and progress text looked up by key in this class.
        /// </summary>
        private System.Resources.ResourceManager textRes = new System.Resources.ResourceManager("Galsato.Mark.Springfield.Plugins.GasPricesPlugin.Resources.AppText", System.Reflection.Assembly.GetExecutingAssembly());

        /// <summary>
        /// Disposes the designer components container only when called from Dispose rather than a
        /// finalizer, then lets the base control release the rest.
        /// </summary>
        protected override void Dispose(bool disposing)
        {
            if (disposing && components != null)
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        /// <summary>
        /// Lays out the two list views in a horizontal split and sets the plugin's caption,
        /// category, required buttons and icon; the Id and Fuel Code columns have zero width, so
        /// they stay hidden but their cell text can still be read back.
        /// </summary>
        private void InitializeComponent()
        {
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(GasPrices));
            this.splitContainer1 = new System.Windows.Forms.SplitContainer();
            this.lvwItems = new System.Windows.Forms.ListView();
            this.colSelect = new System.Windows.Forms.ColumnHeader();
            this.colId = new System.Windows.Forms.ColumnHeader();
            this.colFuelTypeCode = new System.Windows.Forms.ColumnHeader();
            this.colZipCode = new System.Windows.Forms.ColumnHeader();
            this.colFuleType = new System.Windows.Forms.ColumnHeader();
            this.colDescription = new System.Windows.Forms.ColumnHeader();
            this.lvwPreview = new System.Windows.Forms.ListView();
            this.colBrand = new System.Windows.Forms.ColumnHeader();
            this.colStation = new System.Windows.Forms.ColumnHeader();
            this.colStreet = new System.Windows.Forms.ColumnHeader();
            this.colCityStateZip = new System.Windows.Forms.ColumnHeader();
            this.colPrice = new System.Windows.Forms.ColumnHeader();
            this.splitContainer1.Panel1.SuspendLayout();
            this.splitContainer1.Panel2.SuspendLayout();
            this.splitContainer1.SuspendLayout();
            this.SuspendLayout();
            // 
            // splitContainer1
            // 
            this.splitContainer1.Dock = System.Windows.Forms.DockStyle.Fill;
            this.splitContainer1.Location = new System.Drawing.Point(0, 0);
            this.splitContainer1.Name = "splitContainer1";
            this.splitContainer1.Orientation = System.Windows.Forms.Orientation.Horizontal;
            // 
            // splitContainer1.Panel1
            // 
            this.splitContainer1.Panel1.Controls.Add(this.lvwItems);
            // 
            // splitContainer1.Panel2
            // 
            this.splitContainer1.Panel2.Controls.Add(this.lvwPreview);
            this.splitContainer1.Size = new System.Drawing.Size(601, 403);
            this.splitContainer1.SplitterDistance = 138;
            this.splitContainer1.TabIndex = 0;
            // 
            // lvwItems
            // 
            this.lvwItems.BorderStyle = System.Windows.Forms.BorderStyle.None;
            this.lvwItems.CheckBoxes = true;
            this.lvwItems.Columns.AddRange(new System.Windows.Forms.ColumnHeader[] {
            this.colSelect,
            this.colId,
            this.colFuelTypeCode,
            this.colZipCode,
            this.colFuleType,
            this.colDescription});
            this.lvwItems.Dock = System.Windows.Forms.DockStyle.Fill;
            this.lvwItems.FullRowSelect = true;
            this.lvwItems.GridLines = true;
            this.lvwItems.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable;
            this.lvwItems.HideSelection = false;
            this.lvwItems.Location = new System.Drawing.Point(0, 0);
            this.lvwItems.MultiSelect = false;
            this.lvwItems.Name = "lvwItems";
            this.lvwItems.Size = new System.Drawing.Size(601, 138);
            this.lvwItems.TabIndex = 2;
            this.lvwItems.UseCompatibleStateImageBehavior = false;
            this.lvwItems.View = System.Windows.Forms.View.Details;
            this.lvwItems.Resize += new System.EventHandler(this.lvwItems_Resize);
            this.lvwItems.SelectedIndexChanged += new System.EventHandler(this.lvwItems_SelectedIndexChanged);
            this.lvwItems.ItemCheck += new System.Windows.Forms.ItemCheckEventHandler(this.lvwItems_ItemCheck);
            // 
            // colSelect
            // 
            this.colSelect.Text = "Sync";
            // 
            // colId
            // 
            this.colId.Text = "Id";
            this.colId.Width = 0;
            // 
            // colFuelTypeCode
            // 
            this.colFuelTypeCode.Text = "Fuel Code";
            this.colFuelTypeCode.Width = 0;
            // 
            // colZipCode
            // 
            this.colZipCode.Text = "Zip Code";
            this.colZipCode.Width = 100;
            // 
            // colFuleType
            // 
            this.colFuleType.Text = "Fuel Type";
            this.colFuleType.Width = 80;
            // 
            // colDescription
            // 
            this.colDescription.Text = "Description";
            this.colDescription.Width = 150;
            // 
            // lvwPreview
            // 
            this.lvwPreview.Columns.AddRange(new System.Windows.Forms.ColumnHeader[] {
            this.colBrand,
            this.colStation,
            this.colStreet,
            this.colCityStateZip,
            this.colPrice});
            this.lvwPreview.Dock = System.Windows.Forms.DockStyle.Fill;
            this.lvwPreview.FullRowSelect = true;
            this.lvwPreview.GridLines = true;
            this.lvwPreview.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable;
            this.lvwPreview.HideSelection = false;
            this.lvwPreview.Location = new System.Drawing.Point(0, 0);
            this.lvwPreview.MultiSelect = false;
            this.lvwPreview.Name = "lvwPreview";
            this.lvwPreview.Size = new System.Drawing.Size(601, 261);
            this.lvwPreview.TabIndex = 5;
            this.lvwPreview.UseCompatibleStateImageBehavior = false;
            this.lvwPreview.View = System.Windows.Forms.View.Details;
            this.lvwPreview.Resize += new System.EventHandler(this.lvwPreview_Resize);
            // 
            // colBrand
            // 
            this.colBrand.Text = "Brand";
            this.colBrand.Width = 75;
            // 
            // colStation
            // 
            this.colStation.Text = "Station";
            this.colStation.Width = 100;
            // 
            // colStreet
            // 
            this.colStreet.Text = "Street";
            this.colStreet.Width = 125;
            // 
            // colCityStateZip
            // 
            this.colCityStateZip.Text = "City, State, Zip";
            this.colCityStateZip.Width = 150;
            // 
            // colPrice
            // 
            this.colPrice.Text = "Price";
            this.colPrice.Width = 65;
            // 
            // GasPrices
            // 
            this.ActionNoun = "Location";
            this.ApplicationVersionRequired = "3.0.0.0";
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.CanSync = true;
            this.Caption = "Gas Prices";
            this.Category = "Internet Information";
            this.Controls.Add(this.splitContainer1);
            this.Information = "This plugin finds the gas prices by zip code in the USA. This is useful to find the" +
                " lowest price for gas in your area.";
            this.LoadByDefault = true;
            this.Name = "GasPrices";
            this.PluginIcon = ((System.Drawing.Icon)(resources.GetObject("$this.PluginIcon")));
            this.RequiresAddButton = true;
            this.RequiresEditButton = true;
            this.RequiresiPod = true;
            this.RequiresiPodWithNotes = true;
            this.RequiresRemoveButton = true;
            this.ShortDescription = "Find the lowest gas prices by zip code in the USA.";
            this.Size = new System.Drawing.Size(601, 403);
            this.Load += new System.EventHandler(this.GasPrices_Load);
            this.splitContainer1.Panel1.ResumeLayout(false);
            this.splitContainer1.Panel2.ResumeLayout(false);
            this.splitContainer1.ResumeLayout(false);
            this.ResumeLayout(false);

        }

        public GasPrices()
        {
            // This call is required by the Windows.Forms Designer.
            InitializeComponent();
            // The data store must exist before the Load event runs RefreshData, so it is built
            // here in the constructor.
            AfterInitialize();
        }

        private void AfterInitialize()
        {
            ds = new DataSet();
            // The store file sits directly in the base class's DataPath folder.
            dbFile = DataPath + @"\Gas Prices.xml";
            if (File.Exists(dbFile))
            {

                // Read the database from disk
                ds.ReadXml(dbFile, XmlReadMode.ReadSchema);
                // A file written by an older version may lack columns that the rest of the code
                // reads, so it is brought up to date before use.
                UpgradeData(); //Upgrade if needed

            }
            else
            {

                // Create a new database
                DataTable attributes = new DataTable("v" + ProductVersion.Replace(".", "_"));
                attributes.Columns.Add(new DataColumn("id", typeof(Int32)));
                attributes.Columns.Add(new DataColumn("sync", typeof(bool)));
                attributes.Columns.Add(new DataColumn("zipCode", typeof(string)));
                attributes.Columns.Add(new DataColumn("description", typeof(string)));
                attributes.Columns.Add(new DataColumn("fuelType", typeof(string)));
                attributes.Columns.Add(new DataColumn("fuelTypeCode", typeof(string)));

                ds.Tables.Add(attributes);

            }

            // Station rows are only held in memory and are never saved; price is kept as text
            // exactly as scraped.
            dsStation = new System.Data.DataSet();
            DataTable stations = new DataTable();
            stations = dsStation.Tables.Add("stations");

            stations.Columns.Add("station", typeof(string));
            stations.Columns.Add("brand", typeof(string));
            stations.Columns.Add("street", typeof(string));
            stations.Columns.Add("cityStateZip", typeof(string));
            stations.Columns.Add("price", typeof(string));
        }

        /// <summary>
        /// Runs only when the stored table name differs from the current version's name. Missing
        /// columns are added with defaults, "Regular" and code "3" for every existing row, and then
        /// the table is renamed and saved, so a store that is already current is never rewritten.
        /// </summary>
        private void UpgradeData()
        {
            //Upgrade the database if it is an older version
            string tableName = "v" + ProductVersion.Replace(".", "_");
            if (ds.Tables[0].TableName != tableName)
            {
                //if columns don't exist, create them - backward Compatability
                if (!ds.Tables[0].Columns.Contains("fuelType"))
                {
                    ds.Tables[0].Columns.Add(new DataColumn("fuelType", typeof(string)));
                    foreach (DataRow row in ds.Tables[0].Rows)
                    {
                        row["fuelType"] = "Regular";
                    }
                }
                if (!ds.Tables[0].Columns.Contains("fuelTypeCode"))
                {
                    ds.Tables[0].Columns.Add(new DataColumn("fuelTypeCode", typeof(string)));
                    foreach (DataRow row in ds.Tables[0].Rows)
                    {
                        row["fuelTypeCode"] = "3";
                    }
                }
                ds.Tables[0].TableName = tableName;
                Save(); //save the changes

            }
        }

        private void GasPrices_Load(object sender, System.EventArgs e)
        {
            RefreshData();
        }

        /// <summary>
        /// Rebuilds the location list from ds, shading every second row light blue. The first cell
        /// is left blank because it only carries the check box, and the check state comes from the
        /// sync column.
        /// </summary>
        private void RefreshData()
        {
            bool alternateColor = false;
            lvwItems.Items.Clear();
            foreach (DataRow row in ds.Tables[0].Rows)
            {
                ListViewItem item = new ListViewItem("");
                item.SubItems.Add(row["id"].ToString());
                item.SubItems.Add(row["fuelTypeCode"].ToString());
                item.SubItems.Add(row["zipCode"].ToString());
                item.SubItems.Add(row["fuelType"].ToString());
                item.SubItems.Add(row["description"].ToString());
                item.Checked = Convert.ToBoolean(row["sync"]);

                if (alternateColor)
                {
                    item.BackColor = Color.FromArgb(237, 243, 254);
                }
                else
                {
                    item.BackColor = Color.White;
                }

                alternateColor = !alternateColor;
                item.UseItemStyleForSubItems = true;
                lvwItems.Items.Add(item);
            }
        }

        /// <summary>
        /// Clears this plugin's note directory before the base class does its own removal.
        /// </summary>
        public override void RemoveDataFromiPod()
        {
            RemoveAllData();
            base.RemoveDataFromiPod();
        }

        /// <summary>
        /// Writes the schema along with the data so that ReadXml with ReadSchema restores the
        /// column types on the next start.
        /// </summary>
        private void Save()
        {
            ds.WriteXml(dbFile, XmlWriteMode.WriteSchema);
        }

        /// <summary>
        /// Adds a location only when the dialog returns OK; new rows always start with sync set to
        /// true.
        /// </summary>
        public override void AddButtonClicked()
        {
            Parameters parameters = new Parameters();
            if (parameters.ShowDialog() == DialogResult.OK)
            {

                string Description = parameters.Description;
                string ZipCode = parameters.ZipCode;
                string FuelTypeCode = parameters.FuelTypeCode;
                string FuelType = parameters.FuelType;

                //get the next id
                int Id = 0;
                // Sorting all rows by id descending gives the current maximum, so ids 1, 4 and 2
                // produce 5, and an empty table produces 1. The value is read from column 0.
                DataRow[] maxRow = ds.Tables[0].Select("", "id DESC");
                if (maxRow.Length > 0)
                {
                    Id = Convert.ToInt32(maxRow[0][0]);
                }
                Id = Id + 1;

                //add the new row
                DataRow dataRow = ds.Tables[0].NewRow();
                dataRow["id"] = Id;
                dataRow["zipCode"] = ZipCode;
                dataRow["description"] = Description;
                dataRow["fuelTypeCode"] = FuelTypeCode;
                dataRow["fuelType"] = FuelType;
                dataRow["sync"] = true;
                ds.Tables[0].Rows.Add(dataRow);
                Save();
                RefreshData();
            }
        }

        /// <summary>
        /// Finds the row by the hidden id cell of the selected item and deletes it only after a
        /// yes/no confirmation that names its description; nothing happens when no item is
        /// selected.
        /// </summary>
        public override void RemoveButtonClicked()
        {
            if (lvwItems.SelectedItems.Count > 0)
            {
                int Id = int.Parse(lvwItems.SelectedItems[0].SubItems[1].Text);
                DataRow[] rows = ds.Tables[0].Select("id = " + Id.ToString());
                if (rows.Length > 0)
                {
                    if (MessageBox.Show(string.Format(this.textRes.GetString("MSG_CONFIRM_REMOVE"), rows[0]["description"].ToString()),
                        Application.ProductName, MessageBoxButtons.YesNo, MessageBoxIcon.Question) == System.Windows.Forms.DialogResult.Yes)
                    {
                        rows[0].Delete();
                        Save();
                        RefreshData();
                    }
                }
            }
        }

        /// <summary>
        /// Copies the new check state into the sync column of the matching row and saves
        /// immediately, without redrawing the list.
        /// </summary>
        private void lvwItems_ItemCheck(object sender, System.Windows.Forms.ItemCheckEventArgs e)
        {
            //When syncType is checked/unchecked
            int Id = int.Parse(lvwItems.Items[e.Index].SubItems[1].Text);
            DataRow[] row = ds.Tables[0].Select("id = " + Id.ToString());
            if (row.Length > 0)
            {
                row[0]["sync"] = e.NewValue;
                Save();
            }

        }


        /// <summary>
        /// Both resize handlers stretch the last column to fill the remaining width.
        /// </summary>
        private void lvwItems_Resize(object sender, System.EventArgs e)
        {
            Utilities.ResizeLastListViewColumn(lvwItems);
        }

        private void lvwPreview_Resize(object sender, System.EventArgs e)
        {
            Utilities.ResizeLastListViewColumn(lvwPreview);
        }

        /// <summary>
        /// Deletes the whole note folder that Synchronize writes into.
        /// </summary>
        private void RemoveAllData()
        {
            Note.DeleteNoteDirectory(iPodDrive, "Gas Prices");
        }

        /// <summary>
        /// Downloads the price page for a zip code and fuel code, scrapes one row per station, and
        /// returns them ordered by price. Returns null when the download reports an error, when the
        /// price section is missing, or when any step throws, because every exception is caught and
        /// logged.
        /// </summary>
        private DataRow[] GetGasPrices(string ZipCode, string FuelCode)
        {

            LogFile.WriteDebugLog("Start of GetGasPrices: zipcode=" + ZipCode);
            Internet internet = new Internet();
            // Cloning copies the stations columns without any rows, so each call starts from an
            // empty table.
            DataTable prices = dsStation.Tables[0].Clone();
            DataRow[] dataRow = null;
            try
            {

                String url = "http://www.fuelmeup.com/go.php?zipcode=" + ZipCode + "&radius=20&product=" + FuelCode;

                LogFile.WriteDebugLog("url=" + url);
                string result = internet.WebDownloadToString(url);
                LogFile.WriteDebugLog("downloaded url");

                // A result starting with this prefix is treated as a download failure and is only
                // logged, so no parsing is tried.
                if (!result.StartsWith("ERROR:"))
                {
                    LogFile.WriteDebugLog("not an ERROR");
                    int count = result.IndexOf("class=\"infobox\"");
                    LogFile.WriteDebugLog("i = " + count.ToString());
                    if (count != -1)
                    {
                        LogFile.WriteDebugLog("i <> -1");
                        // The page is cut down to the price table: it starts at the infobox
                        // marker, skips past the first row end (the header), and stops before the
                        // closing table tag.
                        result = result.Substring(count);
                        LogFile.WriteDebugLog("trimmed to start of pricing info");
                        result = result.Substring(result.IndexOf("</tr>"));
                        LogFile.WriteDebugLog("skipped header row");
                        result = result.Substring(0, result.IndexOf("</table>"));
                        LogFile.WriteDebugLog("trimmed data after end of pricing detail");
                        do
                        {
                            LogFile.WriteDebugLog("start of DO");
                            // Each pass moves past the next "<tr" (three characters, hence count +
                            // 3) and then to its first cell. The loop ends once no "<tr" remains
                            // in what is left of the text.
                            count = result.IndexOf("<tr");
                            LogFile.WriteDebugLog("i = " + count.ToString());
                            if (count != -1)
                            {
                                LogFile.WriteDebugLog("i <> -1");
                                result = result.Substring(count + 3);
                                LogFile.WriteDebugLog("trimming off last gas station info");
                                result = result.Substring(result.IndexOf("<td"));
                                LogFile.WriteDebugLog("station 1");
                                // A row whose text has no strong tag anywhere after it is skipped
                                // without a result, and the loop moves on to the next row.
                                if (result.IndexOf("<strong") != -1)
                                {
                                    //get the station name
                                    result = result.Substring(result.IndexOf("<strong"));
                                    LogFile.WriteDebugLog("station 2");
                                    result = result.Substring(result.IndexOf(">") + 1);
                                    LogFile.WriteDebugLog("station 3");
                                    string station = result.Substring(0, result.IndexOf("</strong>"));
                                    LogFile.WriteDebugLog("station = " + station);

                                    //get the brand
                                    result = result.Substring(result.IndexOf("<span"));
                                    LogFile.WriteDebugLog("brand 1");
                                    result = result.Substring(result.IndexOf(">") + 1);
                                    LogFile.WriteDebugLog("brand 2");
                                    string brand = result.Substring(0, result.IndexOf("</span"));
                                    LogFile.WriteDebugLog("brand = " + brand);

                                    //get the street address
                                    result = result.Substring(result.IndexOf("<td"));
                                    LogFile.WriteDebugLog("street 1");
                                    result = result.Substring(result.IndexOf("<A"));
                                    LogFile.WriteDebugLog("street 2");
                                    result = result.Substring(result.IndexOf(">") + 1);
                                    LogFile.WriteDebugLog("street 3");
                                    string street = result.Substring(0, result.IndexOf("<br>"));
                                    LogFile.WriteDebugLog("street = " + street);

                                    //get the state, city, zip
                                    result = result.Substring(result.IndexOf("<br>"));
                                    LogFile.WriteDebugLog("csz 1");
                                    result = result.Substring(result.IndexOf(">") + 1);
                                    LogFile.WriteDebugLog("csz 2 ");
                                    string csz = result.Substring(0, result.IndexOf("</A>"));
                                    LogFile.WriteDebugLog("csz = " + csz);

                                    //get the price
                                    result = result.Substring(result.IndexOf("<td"));
                                    LogFile.WriteDebugLog("price 1");
                                    result = result.Substring(result.IndexOf("<a"));
                                    LogFile.WriteDebugLog("price 2 ");
                                    result = result.Substring(result.IndexOf(">") + 1);
                                    LogFile.WriteDebugLog("price 3");
                                    string price = result.Substring(0, result.IndexOf("</a>"));
                                    LogFile.WriteDebugLog("price: " + price);

                                    //Add results into result table
                                    DataRow newRow = prices.NewRow();
                                    newRow["station"] = station.Trim();
                                    newRow["brand"] = brand.Trim();
                                    newRow["street"] = street.Trim();
                                    newRow["cityStateZip"] = csz.Trim();
                                    newRow["price"] = price.Trim();
                                    LogFile.WriteDebugLog("set newrow items");
                                    prices.Rows.Add(newRow);
                                    LogFile.WriteDebugLog("added newrow to prices.rows");
                                }
                            }
                            LogFile.WriteDebugLog("end of do/while");
                        } while (count != -1);
                        LogFile.WriteDebugLog("after do/while");
                        // Because price is a string column, the ordering is by text, so "2.99"
                        // sorts before "3.05".
                        dataRow = prices.Select("", "price");
                    }
                    else
                    {
                        // A page with no infobox marker is reported to the user with the zip code
                        // filled into the message, and the method returns null.
                        MessageBox.Show(string.Format(this.textRes.GetString("MSG_NO_PRICE_INFO"), ZipCode), Application.ProductName, System.Windows.Forms.MessageBoxButtons.OK,
                        System.Windows.Forms.MessageBoxIcon.Asterisk);
                    }
                }
                else
                {
                    LogFile.WriteDebugLog("GasPricesPlugin.GasPrices.GetGasPrices :" + result);
                    LogFile.WriteLog("GasPricesPlugin.GasPrices.GetGasPrices", result, true, true);
                }
            }
            catch (Exception ex)
            {
                LogFile.WriteDebugLog("GasPricesPlugin.GasPrices :" + ex.Message);
                LogFile.WriteLog("GasPricesPlugin.GasPrices", ex.Message, true, true);
            }

            return dataRow;
        }

        /// <summary>
        /// Rebuilds every note: it counts the checked rows to size the progress bar, deletes the
        /// note folder, and then writes one note per checked row, titled by its description. Once
        /// the user cancels, the remaining rows are skipped, and OnProgressStop runs however the
        /// loop ends.
        /// </summary>
        public override void Synchronize()
        {
            int counter = 0;
            int checkedItems = 0;
            try
            {
                //Clear the dataset
                dsStation = dsStation.Clone();

                //Count items to be synchronized (for progress bar)
                foreach (DataRow row in ds.Tables[0].Rows)
                {
                    if (Convert.ToBoolean(row["sync"]))
                    {
                        checkedItems++;
                    }
                }

                OnProgressStart(textRes.GetString("MSG_SYNCHRONIZING"), textRes.GetString("MSG_SYNC_PRICES"), 0, checkedItems, counter, true);

                //Make connection to iPod
                Note.DeleteNoteDirectory(iPodDrive, "Gas Prices");

                //Loop through each configuration and create note
                foreach (DataRow row in ds.Tables[0].Rows)
                {
                    // Rows are skipped rather than the loop being left, so the counter stops at
                    // the last row processed before cancellation.
                    if (!ProgressCancelled && Convert.ToBoolean(row["sync"]))
                    {
                        counter++;
                        OnProgressUpdate(textRes.GetString("MSG_SYNC_PRICES") + "\r\n\r\n" + row["description"].ToString(), counter);

                        DataRow[] dataRow = GetGasPrices(row["zipCode"].ToString(), row["fuelTypeCode"].ToString());

                        // Each station becomes one block, blocks are separated by a dashed line,
                        // and each block ends with the location's fuel type and the price, such as
                        // "Regular : 3.05". When the lookup returns null, an empty note is still
                        // sent.
                        StringBuilder note = new StringBuilder();
                        if (dataRow != null)
                        {
                            foreach (DataRow gasRow in dataRow)
                            {
                                if (note.Length != 0)
                                {
                                    note.Append("\r\n----------------------------\r\n");
                                }
                                note.AppendFormat("{0} ({1})\r\n\r\n", gasRow["station"], gasRow["brand"]);
                                note.AppendFormat("{0}\r\n", gasRow["street"]);
                                note.AppendFormat("{0}\r\n\r\n", gasRow["cityStateZip"]);
                                note.AppendFormat("{0} : {1}", row["fuelType"], gasRow["price"]);
                            }
                        }
                        Note.TransferNoteToiPod(iPodDrive, row["description"].ToString(), note.ToString(), "Gas Prices");
                    }

                }

            }
            catch (Exception ex)
            {
                LogFile.WriteLog("GasPricesPlugin.GasPrices.Synchronize", ex.Message, true, true);
            }
            finally
            {
                OnProgressStop();
            }

        }

        /// <summary>
        /// Fills the preview grid for the selected location when previews are shown, reading the
        /// zip code and fuel code from the hidden cells of that item. The finally block restores
        /// the cursor and ends the message in every path, including when nothing is selected or the
        /// lookup fails.
        /// </summary>
        private void DisplayPreview()
        {
            try
            {
                if (ShowPreview)
                {
                    LogFile.WriteDebugLog("about to showpreivew");
                    lvwPreview.Items.Clear();
                    LogFile.WriteDebugLog("just cleared items");
                    if (lvwItems.SelectedItems.Count > 0)
                    {
                        LogFile.WriteDebugLog("about to show message");
                        OnMessageStart(textRes.GetString("MSG_PREVIEW"), textRes.GetString("MSG_PREVIEW"), false);
                        LogFile.WriteDebugLog("message showed");
                        Cursor.Current = Cursors.WaitCursor;
                        //get info
                        string ZipCode = lvwItems.SelectedItems[0].SubItems[3].Text;
                        LogFile.WriteDebugLog("zipcode=" + ZipCode);
                        string fuelCode = lvwItems.SelectedItems[0].SubItems[2].Text;
                        LogFile.WriteDebugLog("fuelCode=" + fuelCode);
                        DataRow[] dataRow = GetGasPrices(ZipCode, fuelCode);

                        //Fill in grid
                        if (dataRow != null)
                        {
                            LogFile.WriteDebugLog("got gas prices");
                            foreach (DataRow row in dataRow)
                            {
                                LogFile.WriteDebugLog("adding new row");
                                ListViewItem item = new ListViewItem(row["brand"].ToString());
                                item.SubItems.Add(row["station"].ToString());
                                item.SubItems.Add(row["street"].ToString());
                                item.SubItems.Add(row["cityStateZip"].ToString());
                                item.SubItems.Add(row["price"].ToString());
                                LogFile.WriteDebugLog("about to add to preview items");
                                lvwPreview.Items.Add(item);
                                LogFile.WriteDebugLog("added to preview items");
                            }
                        }

                        LogFile.WriteDebugLog("added all items");
                    }

                }

            }
            catch (Exception ex)
            {
                LogFile.WriteDebugLog("GasPricesPlugin.GasPrices.DisplayPreview :" + ex.Message);
                LogFile.WriteLog("GasPricesPlugin.GasPrices.DisplayPreview", ex.Message, true, true);
            }
            finally
            {
                Cursor.Current = Cursors.Default;
                OnMessageStop();
            }
            LogFile.WriteDebugLog("done with displaypreview");
        }

        /// <summary>
        /// A change of selection starts a new web lookup through DisplayPreview.
        /// </summary>
        private void lvwItems_SelectedIndexChanged(object sender, EventArgs e)
        {
            DisplayPreview();
        }

        /// <summary>
        /// Hides the preview pane whenever previews are turned off.
        /// </summary>
        protected override void ShowPreviewChanged()
        {
            splitContainer1.Panel2Collapsed = !ShowPreview;
        }

        /// <summary>
        /// Pre-fills the dialog with the selected row's fuel code, zip code and description. On OK
        /// it writes those values back along with the fuel type the dialog returns, then saves and
        /// redraws; the sync flag is left unchanged.
        /// </summary>
        public override void EditButtonClicked()
        {
            Parameters parameters = new Parameters();

            try
            {
                if (lvwItems.SelectedItems.Count > 0)
                {
                    string id = lvwItems.SelectedItems[0].SubItems[1].Text;
                    DataRow[] dataRow = ds.Tables[0].Select("id = " + id);
                    if (dataRow.Length > 0)
                    {

                        parameters.FuelTypeCode = dataRow[0]["fuelTypeCode"].ToString();
                        parameters.ZipCode = dataRow[0]["zipCode"].ToString();
                        parameters.Description = dataRow[0]["description"].ToString();
                        if (parameters.ShowDialog() == DialogResult.OK)
                        {
                            dataRow[0]["fuelType"] = parameters.FuelType;
                            dataRow[0]["fuelTypeCode"] = parameters.FuelTypeCode;
                            dataRow[0]["zipCode"] = parameters.ZipCode;
                            dataRow[0]["description"] = parameters.Description;
                            Save();
                            RefreshData();
                        }

                    }
                }
            }
            catch (Exception ex)
            {
                // Any failure while editing is logged instead of being raised to the caller.
                LogFile.WriteLog("GasPrices.EditButtonClicked", ex.Message, true, true);
            }
        }

    }
}
