/*
 * Fills a dropdown list with price series choices and converts between a DataSeriesEditor value
 * and a list row in both directions. The constructor decides which entries exist and records in
 * availableSeries which of the Low, Open, Close, High and Volume slots were added. TryEditValue
 * then selects the row for the incoming value, and EditValue reads the selected row back into an
 * enum value. Because absent series are skipped, the same row number can stand for different
 * series, so both mappings consult availableSeries. The constructor must run before either method,
 * and TryEditValue before EditValue so that a row is selected.
 */
using System;
using System.ComponentModel;
using System.Windows.Forms;
using System.Windows.Forms.Design;

namespace DravoTec.WinForms.Financial.Editors
{
  internal class DataSeriesDropDown : DropDownPickerBase, IFinancialEditor
  {
    /// <summary>
    /// Flags are indexed 0 Low, 1 Open, 2 Close, 3 High, 4 Volume, and each is true only when the
    /// attached-study branch added that entry to the list.
    /// </summary>
    private bool[] availableSeries = new bool[5];
    public DataSeriesDropDown(ITypeDescriptorContext context, StringResources resources)
    {
      Study study = context.Instance as Study;
      if ((study != null) && study.IsAttached)
      {
        // index advances past every slot whether or not its entry was added, so each flag keeps
        // its fixed position while list rows stay packed.
        int index = 0;
        if (study.Chart.OwnerChart.DataBindingSettings.HasLowSeriesData)
        {
          this.objList.Items.Add(resources.GetString("LowPrice"));
          this.availableSeries[index] = true;
        }
        index++;
        if (study.Chart.OwnerChart.DataBindingSettings.HasOpenSeriesData)
        {
          this.objList.Items.Add(resources.GetString("OpenPrice"));
          this.availableSeries[index] = true;
        }
        index++;
        // Close is always added and flagged, so an attached study always yields at least one row.
        this.objList.Items.Add(resources.GetString("ClosePrice"));
        this.availableSeries[index++] = true;
        if (study.Chart.OwnerChart.DataBindingSettings.HasHighSeriesData)
        {
          this.objList.Items.Add(resources.GetString("HighPrice"));
          this.availableSeries[index] = true;
        }
        index++;
        if (study.Chart.OwnerChart.DataBindingSettings.HasVolumeSeriesData)
        {
          this.objList.Items.Add(resources.GetString("volume_study_name"));
          this.availableSeries[index] = true;
        }
      }
      else
      {
        // Without an attached study all six entries are listed and every flag stays false.
        this.objList.Items.AddRange(new object[] { resources.GetString("CustomPrice"), resources.GetString("LowPrice"), resources.GetString("OpenPrice"), resources.GetString("ClosePrice"), resources.GetString("HighPrice"), resources.GetString("volume_study_name") });
      }
    }
    bool IFinancialEditor.TryEditValue(ITypeDescriptorContext context, IWindowsFormsEditorService editorService, object value)
    {
      this.editorService = editorService;
      // The handler is subscribed on each call; EventsHandler comes from the base class.
      this.objList.SelectedIndexChanged += new EventHandler(this.EventsHandler);
      DataSeriesEditor dataSeriesEditor = (DataSeriesEditor)value;
      switch (dataSeriesEditor)
      {
        case DataSeriesEditor.LowPrice:
          this.objList.SelectedIndex = 0;
          return true;
        case DataSeriesEditor.OpenPrice:
          this.objList.SelectedIndex = 1;
          return true;
        // Close's row equals the count of Low and Open entries listed before it; for example, with
        // Low present and Open absent it is row 1.
        case DataSeriesEditor.ClosePrice:
          if (this.availableSeries[0] && this.availableSeries[1])
          {
            this.objList.SelectedIndex = 2;
          }
          else if (this.availableSeries[0])
          {
            this.objList.SelectedIndex = 1;
          }
          else
          {
            this.objList.SelectedIndex = 0;
          }
          break;
        case DataSeriesEditor.HighPrice:
          if (this.availableSeries[1])
          {
            this.objList.SelectedIndex = 3;
          }
          else
          {
            this.objList.SelectedIndex = 2;
          }
          break;
        case DataSeriesEditor.Volume:
          if (this.availableSeries[1])
          {
            this.objList.SelectedIndex = 4;
          }
          else if (this.availableSeries[0])
          {
            this.objList.SelectedIndex = 3;
          }
          else if (this.availableSeries[4])
          {
            this.objList.SelectedIndex = 1;
          }
          break;
      }
      // This returns true whether or not a row was set; Low and Open return early.
      return true;
    }
    object IFinancialEditor.EditValue(ITypeDescriptorContext context, IServiceProvider provider, object value)
    {
      // Close is the fallback when no row is selected (index -1) or when no case below assigns a
      // value.
      DataSeriesEditor dataSeriesEditor = DataSeriesEditor.ClosePrice;
      int selectedIndex = this.objList.SelectedIndex;
      // Each row number is mapped back through the flags; for example, with Low, Open and Close
      // bound and row 2 selected, availableSeries[1] is true, so Close results.
      switch (selectedIndex)
      {
        case 0:
          if (this.availableSeries[0])
          {
            dataSeriesEditor = DataSeriesEditor.LowPrice;
          }
          else
          {
            dataSeriesEditor = DataSeriesEditor.ClosePrice;
          }
          break;
        case 1:
          if (this.availableSeries[0])
          {
            if (this.availableSeries[1])
            {
              dataSeriesEditor = DataSeriesEditor.OpenPrice;
            }
            else
            {
              dataSeriesEditor = DataSeriesEditor.ClosePrice;
            }
          }
          else if (!this.availableSeries[1] && this.availableSeries[4])
          {
            dataSeriesEditor = DataSeriesEditor.Volume;
          }
          break;
        case 2:
          if (this.availableSeries[1])
          {
            dataSeriesEditor = DataSeriesEditor.ClosePrice;
          }
          else if (this.availableSeries[0])
          {
            dataSeriesEditor = DataSeriesEditor.HighPrice;
          }
          break;
        case 3:
          if (this.availableSeries[1])
          {
            dataSeriesEditor = DataSeriesEditor.HighPrice;
          }
          else
          {
            dataSeriesEditor = DataSeriesEditor.Volume;
          }
          break;
        case 4:
          dataSeriesEditor = DataSeriesEditor.Volume;
          break;
      }
      return dataSeriesEditor;
    }
  }
}
