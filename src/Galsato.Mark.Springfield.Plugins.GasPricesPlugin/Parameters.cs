using System;
using System.Windows.Forms;

namespace Galsato.Mark.Springfield.Plugins.GasPricesPlugin
{
    /// <summary>
    /// Dialog where the user enters or changes a location of the Gas Prices plug-in: a
    /// description, the zip code searched and the fuel whose prices are listed. The fuel is
    /// kept as the fuel site's product code and the name shown for it.
    /// </summary>
    public partial class Parameters : Form
    {
        // The fuel site's product codes, in the order of the fuel names in the drop-down list.
        private static readonly string[] fuelTypeCodes = { "3", "4", "5", "6" };

        public Parameters()
        {
            InitializeComponent();
            cboFuelType.SelectedIndex = 0;
            EnableOK();
        }

        public string Description
        {
            get { return txtDescription.Text; }
            set { txtDescription.Text = value; }
        }

        public string ZipCode
        {
            get { return txtZipCode.Text; }
            set { txtZipCode.Text = value; }
        }

        public string FuelTypeCode
        {
            get { return fuelTypeCodes[cboFuelType.SelectedIndex]; }
            set { cboFuelType.SelectedIndex = Math.Max(0, Array.IndexOf(fuelTypeCodes, value)); }
        }

        public string FuelType
        {
            get { return cboFuelType.Text; }
        }

        private void EnableOK()
        {
            btnOK.Enabled = txtDescription.Text.Trim().Length > 0 && txtZipCode.Text.Trim().Length > 0;
        }

        private void txt_TextChanged(object sender, EventArgs e)
        {
            EnableOK();
        }
    }
}
