/*
 * Adds the financial chart's commands to a host command collection, keeps their checked and
 * enabled states in step with the chart, and turns command events into chart actions. Attach
 * merges the commands, computes their states, replaces the toolbar and subscribes
 * OnInternalCommand to the chart's InternalCommand event. Detach undoes each of these steps in
 * turn. Every FinCommandID maps to a collection index by a fixed offset from the base index
 * returned by the merge, so commandBase is shared by almost every method. Edits to the collection
 * run with IgnoreDirty switched on, and the caller's earlier value is restored afterwards.
 */
using System;
using System.Collections;
using System.Resources;
using DravoTec.WinForms;
using DravoTec.WinForms.Internal;
using DravoTec.WinForms.Financial.Internal;

namespace DravoTec.WinForms.Financial
{

internal class CommandTable
{
	/// <summary>
	/// Lowest FinCommandID value. Subtracting it from an ID gives that command's offset from
	/// commandBase.
	/// </summary>
	private const int CommandIdBase = 26368;

	/// <summary>
	/// Host collection the commands were merged into. It is null while detached, and Attach returns
	/// early while it is set.
	/// </summary>
	internal CommandCollection commands;

	internal Financial financial;

	internal IContainerX container;

	/// <summary>
	/// Set by Attach when the owner's container flags lack HasInitialDataSource, and cleared by
	/// Detach.
	/// </summary>
	internal bool isDeferred;

	/// <summary>
	/// Maps each AnalyticalStudy value to its toggle command ID, so UpdateCommands can find the
	/// command that belongs to a study.
	/// </summary>
	internal Hashtable studyCommands = new Hashtable();

	/// <summary>
	/// Study types whose commands have Enabled recomputed from the bound data in UpdateCommands.
	/// </summary>
	internal static Type[] studyTypes;

	internal bool processing;

	/// <summary>
	/// Collection index of the first merged command. Zero means no merge has run yet, which lets
	/// MergeCommands merge again after Detach resets it.
	/// </summary>
	private int commandBase;

	/// <summary>
	/// Command IDs of the toolbar as it was before InitToolBar replaced it. Detach puts them back.
	/// </summary>
	private int[] savedToolbarItems;

	/// <summary>
	/// Kept in a field so that Attach and Detach add and remove the same delegate.
	/// </summary>
	private CommandUIEventHandler commandHandler;

	public CommandTable()
	{
		// The drawing-feature type table is shared, so only the first instance that finds it
		// missing builds it.
		if (SharedState.GetTable() == null)
		{
			Hashtable hashtable = new Hashtable();
			hashtable.Add(FinCommandID.GannFan, typeof(GannFan));
			hashtable.Add(FinCommandID.FibArc, typeof(FibonacciArcs));
			hashtable.Add(FinCommandID.FibFan, typeof(FibonacciFan));
			hashtable.Add(FinCommandID.FibRetracements, typeof(FibonacciRetracement));
			hashtable.Add(FinCommandID.FibTimeZone, typeof(FibonacciTimeZones));
			hashtable.Add(FinCommandID.MidPointTirone, typeof(MidpointTironeLevels));
			hashtable.Add(FinCommandID.MeanTirone, typeof(MeanTironeLevels));
			hashtable.Add(FinCommandID.ResistanceLines, typeof(SpeedResistanceLines));
			hashtable.Add(FinCommandID.QuadLines, typeof(QuadrantLines));
			hashtable.Add(FinCommandID.TrendLine, typeof(TrendLine));
			SharedState.SetTable(hashtable);
		}
		// Ten studies are mapped here. Only those whose types are in studyTypes have their Enabled
		// state recomputed.
		this.studyCommands.Add(AnalyticalStudy.SimpleMovingAverage10, FinCommandID.SimpleMovingAverage10);
		this.studyCommands.Add(AnalyticalStudy.SimpleMovingAverage50, FinCommandID.SimpleMovingAverage50);
		this.studyCommands.Add(AnalyticalStudy.SimpleMovingAverage200, FinCommandID.SimpleMovingAverage200);
		this.studyCommands.Add(AnalyticalStudy.BollingerBands, FinCommandID.BollingerBands);
		this.studyCommands.Add(AnalyticalStudy.Envelopes, FinCommandID.Envelopes);
		this.studyCommands.Add(AnalyticalStudy.Volume, FinCommandID.Volume);
		this.studyCommands.Add(AnalyticalStudy.OnBalanceVolume, FinCommandID.OnBalanceVolume);
		this.studyCommands.Add(AnalyticalStudy.MoneyFlowIndex, FinCommandID.MoneyFlowIndex);
		this.studyCommands.Add(AnalyticalStudy.MACD, FinCommandID.MACD);
		this.studyCommands.Add(AnalyticalStudy.RelativeStrengthIndex, FinCommandID.RelativeStrengthIndex);
		this.commandHandler = new CommandUIEventHandler(this.OnInternalCommand);
	}

	internal void ReleaseCommands()
	{
		if (this.commands != null)
		{
			this.commands = null;
		}
	}

	internal void SetFinancial(Financial owner)
	{
		this.financial = owner;
	}

	/// <summary>
	/// Requires financial to still be set, because it restores that chart's toolbar and
	/// unsubscribes from it.
	/// </summary>
	internal void Detach()
	{
		if (this.container == null)
		{
			return;
		}
		ICommandCollection containerCommands = this.container.Commands;
		bool ignoreDirty = containerCommands.IgnoreDirty;
		containerCommands.IgnoreDirty = true;
		// Walks from the highest merged ID down to CommandIdBase. If a removal shifts later
		// entries, the indices still to be removed are lower and stay valid.
		FinCommandID finCommandID = FinCommandID.DrawingFeatureLineStyleDashDotDot;
		while ((int)finCommandID >= CommandIdBase)
		{
			containerCommands.Remove(this.GetCommandIndex(finCommandID));
			finCommandID = finCommandID - 1;
		}
		((IToolBar)this.financial.AttachedChart.ToolBar).Init(this.savedToolbarItems);
		containerCommands.IgnoreDirty = ignoreDirty;
		this.isDeferred = false;
		this.financial.AttachedChart.InternalCommand -= this.commandHandler;
		this.commandBase = 0;
		this.commands = null;
		this.container = null;
	}

	/// <summary>
	/// this.financial must already be set through SetFinancial: Attach reads it but never assigns
	/// it. UpdateCommands also returns silently while it is null.
	/// </summary>
	internal void Attach(Financial owner, CommandCollection commandCollection)
	{
		if (this.commands != null || commandCollection == null || owner == null)
		{
			return;
		}
		// Must be set before InitializeCommands, because MergeCommands, UpdateCommands and
		// RemoveLineSubCommands all work on this.commands.
		this.commands = commandCollection;
		this.InitializeCommands(owner);
		IContainerX ownerContainer = owner.Container;
		if ((ownerContainer.Flags & ComponentFlags.HasInitialDataSource) == ComponentFlags.None)
		{
			this.isDeferred = true;
		}
		this.container = ownerContainer;
		this.RemoveLineSubCommands();
		this.financial.AttachedChart.InternalCommand += this.commandHandler;
	}

	private void InitializeCommands(Financial owner)
	{
		if (owner != null)
		{
			this.MergeCommands(owner);
			this.UpdateCommands();
			this.InitToolBar((IToolBar)owner.Chart.ToolBar);
		}
	}

	private void MergeCommands(Financial owner)
	{
		if (this.commandBase == 0)
		{
			ICommandCollection commandList = this.commands;
			bool ignoreDirty = commandList.IgnoreDirty;
			commandList.IgnoreDirty = true;
			ResourceSet commandResourceSet = owner.Resources.GetResourceSet("Commands", null);
			// Merge returns the index where the merged entries begin. Every later GetCommandIndex
			// call is relative to it.
			this.commandBase = commandList.Merge(commandResourceSet, 72);
			commandList.IgnoreDirty = ignoreDirty;
		}
	}

	private void InitToolBar(IToolBar toolBar)
	{
		ICollection items = toolBar.Items;
		// Captures the current toolbar's command IDs before replacing them, so Detach can restore
		// the exact layout.
		this.savedToolbarItems = new int[items.Count];
		int index = 0;
		foreach (object item in items)
		{
			this.savedToolbarItems[index++] = ((ToolBarItem)item).CommandId;
		}
		int[] defaultToolbarItems = new int[] { 29513, 29457, 29442, -1, 29467, 29517, 29518, -1, 29522, 29453, 29456, -1, 0, 0, 29558, 0, 0, 0 };
		// The zero slots are filled with collection indices of this table's commands, which are
		// known only after the merge. Slot 14 keeps its fixed value.
		defaultToolbarItems[12] = this.GetCommandIndex(FinCommandID.FirstCommand);
		defaultToolbarItems[13] = this.GetCommandIndex(FinCommandID.Studies);
		defaultToolbarItems[15] = this.GetCommandIndex(FinCommandID.ZoomIn);
		defaultToolbarItems[16] = this.GetCommandIndex(FinCommandID.DrawingFeatures);
		defaultToolbarItems[17] = this.GetCommandIndex(FinCommandID.Legend);
		toolBar.Init(defaultToolbarItems);
	}

	private void RemoveLineSubCommands()
	{
		if (this.commands == null)
		{
			return;
		}
		ICommandCollection commandList = this.commands;
		bool ignoreDirty = commandList.IgnoreDirty;
		commandList.IgnoreDirty = true;
		// Strips sub-command IDs 29481 through 29500 (twenty IDs) from the command at index 29467.
		// IDs that are missing are skipped.
		Command command = this.commands[29467];
		for (int id = 29481; id <= 29500; id++)
		{
			this.RemoveSubCommand(command, (CommandId)id);
		}
		commandList.IgnoreDirty = ignoreDirty;
	}

	/// <summary>
	/// Converts the FinCommandID to its collection index before searching.
	/// </summary>
	internal int RemoveSubCommand(Command command, FinCommandID commandId)
	{
		return this.RemoveSubCommand(command, (CommandId)this.GetCommandIndex(commandId));
	}

	internal int RemoveSubCommand(Command command, CommandId commandId)
	{
		// Returns the position the sub-command had, or -1 when it was not present and nothing was
		// removed.
		int index = command.SubCommands.IndexOf((int)commandId);
		if (index != -1)
		{
			command.SubCommands.RemoveAt(index);
		}
		return index;
	}

	/// <summary>
	/// Enables or disables only the four top-level commands; their sub-commands are untouched.
	/// </summary>
	internal void SetEnabled(bool enabled)
	{
		if (this.commands == null)
		{
			return;
		}
		ICommandCollection commandList = this.commands;
		bool ignoreDirty = commandList.IgnoreDirty;
		commandList.IgnoreDirty = true;
		this.commands[this.GetCommandIndex(FinCommandID.FirstCommand)].Enabled = enabled;
		this.commands[this.GetCommandIndex(FinCommandID.Studies)].Enabled = enabled;
		this.commands[this.GetCommandIndex(FinCommandID.DrawingFeatures)].Enabled = enabled;
		this.commands[this.GetCommandIndex(FinCommandID.Legend)].Enabled = enabled;
		commandList.IgnoreDirty = ignoreDirty;
	}

	internal void OnInternalCommand(object sender, CommandUIEventArgs args)
	{
		AnalyticalStudy analyticalStudy = AnalyticalStudy.Unknown;
		Analytical analytical = this.financial.Gallery.Analytical;
		// Converts the raw index to a FinCommandID. Any ID with no case below falls through with
		// analyticalStudy still Unknown, so nothing happens.
		FinCommandID finCommandID = this.GetCommandId(args.CommandId);
		switch (finCommandID)
		{
		case FinCommandID.FirstCommand:
			// The sub-command's offset from commandBase becomes the PriceDisplay value. For
			// example, sub-command commandBase + 2 gives PriceDisplay 2.
			analytical.PriceDisplay = (PriceDisplay)(args.SubCommandId - this.commandBase);
			break;
		case FinCommandID.Line:
			analytical.PriceDisplay = (PriceDisplay)(1 + args.SubCommandId);
			break;
		case FinCommandID.SimpleMovingAverage10:
			analyticalStudy = AnalyticalStudy.SimpleMovingAverage10;
			break;
		case FinCommandID.SimpleMovingAverage50:
			analyticalStudy = AnalyticalStudy.SimpleMovingAverage50;
			break;
		case FinCommandID.SimpleMovingAverage200:
			analyticalStudy = AnalyticalStudy.SimpleMovingAverage200;
			break;
		case FinCommandID.BollingerBands:
			analyticalStudy = AnalyticalStudy.BollingerBands;
			break;
		case FinCommandID.Envelopes:
			analyticalStudy = AnalyticalStudy.Envelopes;
			break;
		case FinCommandID.Volume:
			analyticalStudy = AnalyticalStudy.Volume;
			break;
		case FinCommandID.OnBalanceVolume:
			analyticalStudy = AnalyticalStudy.OnBalanceVolume;
			break;
		case FinCommandID.MoneyFlowIndex:
			analyticalStudy = AnalyticalStudy.MoneyFlowIndex;
			break;
		case FinCommandID.MACD:
			analyticalStudy = AnalyticalStudy.MACD;
			break;
		case FinCommandID.RelativeStrengthIndex:
			analyticalStudy = AnalyticalStudy.RelativeStrengthIndex;
			break;
		case FinCommandID.AddGannFan:
		case FinCommandID.AddFibArc:
		case FinCommandID.AddFibFan:
		case FinCommandID.AddFibRetracements:
		case FinCommandID.AddFibTimeZone:
		case FinCommandID.AddMidPointTirone:
		case FinCommandID.AddMeanTirone:
		case FinCommandID.AddResistanceLines:
		case FinCommandID.AddQuadLines:
		case FinCommandID.AddTrendLine:
			// Each Add command selects the drawing feature whose ID is one below its own.
			finCommandID = finCommandID - 1;
			this.financial.Theme = TextAlignment.Center;
			analytical.SelectedDrawingFeature = finCommandID;
			break;
		case FinCommandID.GannFan:
		case FinCommandID.FibArc:
		case FinCommandID.FibFan:
		case FinCommandID.FibRetracements:
		case FinCommandID.FibTimeZone:
		case FinCommandID.MidPointTirone:
		case FinCommandID.MeanTirone:
		case FinCommandID.ResistanceLines:
		case FinCommandID.QuadLines:
		case FinCommandID.TrendLine:
			this.financial.Theme = TextAlignment.Center;
			analytical.SelectedDrawingFeature = finCommandID;
			break;
		case FinCommandID.RemoveAllGannFan:
		case FinCommandID.RemoveAllFibArc:
		case FinCommandID.RemoveAllFibFan:
		case FinCommandID.RemoveAllFibRetracements:
		case FinCommandID.RemoveAllFibTimeZone:
		case FinCommandID.RemoveAllMidPointTirone:
		case FinCommandID.RemoveAllMeanTirone:
		case FinCommandID.RemoveAllResistanceLines:
		case FinCommandID.RemoveAllQuadLines:
		case FinCommandID.RemoveAllTrendLine:
		{
			// The drawing type to clear is two IDs below the RemoveAll command. The same offset is
			// applied to the raw index in the next line, which works because the ID-to-index
			// mapping is linear.
			analytical.RemoveDrawingsOfType((FinCommandID)((int)finCommandID - 2));
			Command command = this.commands[args.CommandId - 2];
			command.SubCommands.Clear();
			break;
		}
		case FinCommandID.RemoveAllDrawingFeatures:
			this.financial.Theme = TextAlignment.Left;
			analytical.ClearDrawings();
			this.commands[this.GetCommandIndex(FinCommandID.GannFan)].SubCommands.Clear();
			this.commands[this.GetCommandIndex(FinCommandID.FibArc)].SubCommands.Clear();
			this.commands[this.GetCommandIndex(FinCommandID.FibFan)].SubCommands.Clear();
			this.commands[this.GetCommandIndex(FinCommandID.FibRetracements)].SubCommands.Clear();
			this.commands[this.GetCommandIndex(FinCommandID.FibTimeZone)].SubCommands.Clear();
			this.commands[this.GetCommandIndex(FinCommandID.MidPointTirone)].SubCommands.Clear();
			this.commands[this.GetCommandIndex(FinCommandID.MeanTirone)].SubCommands.Clear();
			this.commands[this.GetCommandIndex(FinCommandID.ResistanceLines)].SubCommands.Clear();
			this.commands[this.GetCommandIndex(FinCommandID.QuadLines)].SubCommands.Clear();
			this.commands[this.GetCommandIndex(FinCommandID.TrendLine)].SubCommands.Clear();
			break;
		case FinCommandID.Legend:
			((DockableBar)analytical.LegendBox).Visible = !((DockableBar)analytical.LegendBox).Visible;
			break;
		case FinCommandID.ZoomIn:
			// Enters zoom only when not zoomed and Theme is not already Right. Otherwise it ends
			// the gallery selection and sets Theme to Left.
			if (!this.financial.IsZoomed && this.financial.Theme != TextAlignment.Right)
			{
				this.financial.Theme = TextAlignment.Right;
			}
			else
			{
				((FinancialGallery)this.financial.AttachedChart.GalleryAttributes).OnSelectionEnded();
				this.financial.Theme = TextAlignment.Left;
			}
			break;
		}
		// Only the study cases get past this point.
		if (analyticalStudy == AnalyticalStudy.Unknown)
		{
			return;
		}
		// Toggles visibility on the first study of the chosen type and stops there. A new study is
		// added only when none of that type exists.
		foreach (Study study in analytical.Studies)
		{
			if (StudiesList.LoadStudyType(study).StudyType == analyticalStudy)
			{
				study.Visible = !study.Visible;
				return;
			}
		}
		analytical.Studies.Add(analyticalStudy);
	}

	/// <summary>
	/// Inverse of GetCommandIndex. With commandBase 1000, index 1002 maps to FinCommandID value
	/// 26370.
	/// </summary>
	internal FinCommandID GetCommandId(int commandIndex)
	{
		return (FinCommandID)(commandIndex - this.commandBase + CommandIdBase);
	}

	/// <summary>
	/// With commandBase 1000, FinCommandID value 26370 maps to index 1002. After Detach commandBase
	/// is 0, so the results are meaningless until the next merge.
	/// </summary>
	internal int GetCommandIndex(FinCommandID commandId)
	{
		return this.commandBase + (int)commandId - CommandIdBase;
	}

	/// <summary>
	/// Returns null while detached or when the computed index is negative.
	/// </summary>
	internal Command GetCommand(FinCommandID commandId)
	{
		int index = this.GetCommandIndex(commandId);
		if (this.commands != null)
		{
			if (index >= 0)
			{
				return this.commands[index];
			}
		}
		return null;
	}

	internal void UpdateCommands()
	{
		if (this.financial == null || this.commands == null)
		{
			return;
		}
		ICommandCollection commandList = this.commands;
		bool ignoreDirty = commandList.IgnoreDirty;
		commandList.IgnoreDirty = true;
		PriceDisplay priceDisplay = this.financial.Gallery.Analytical.PriceDisplay;
		switch (priceDisplay)
		{
		// None and Close both check the Line command. Only the command for the current display is
		// set here.
		case PriceDisplay.None:
		case PriceDisplay.Close:
			this.commands[this.GetCommandIndex(FinCommandID.Line)].Checked = true;
			break;
		case PriceDisplay.HighLowClose:
			this.commands[this.GetCommandIndex(FinCommandID.HiLowClose)].Checked = true;
			break;
		case PriceDisplay.OpenHighLowClose:
			this.commands[this.GetCommandIndex(FinCommandID.OpenHiLowClose)].Checked = true;
			break;
		case PriceDisplay.CandleStick:
			this.commands[this.GetCommandIndex(FinCommandID.CandleStick)].Checked = true;
			break;
		}
		// Enabled, study and toggle states are recomputed only while the Analytical gallery is
		// current.
		if (this.financial.Gallery.Current == Galleries.Gallery.Analytical)
		{
			DataBindingSettings settings = this.financial.DataBindingSettings;
			// Each price display needs the data of the previous one plus more. For example, with
			// no close series, Line is disabled, so HiLowClose, OpenHiLowClose and CandleStick are
			// all disabled as well.
			this.commands[this.GetCommandIndex(FinCommandID.Line)].Enabled = settings.HasCloseSeriesData;
			this.commands[this.GetCommandIndex(FinCommandID.HiLowClose)].Enabled = settings.HasHighSeriesData && settings.HasLowSeriesData && this.commands[this.GetCommandIndex(FinCommandID.Line)].Enabled;
			this.commands[this.GetCommandIndex(FinCommandID.OpenHiLowClose)].Enabled = this.financial.DataBindingSettings.HasOpenSeriesData && this.commands[this.GetCommandIndex(FinCommandID.HiLowClose)].Enabled;
			this.commands[this.GetCommandIndex(FinCommandID.CandleStick)].Enabled = this.commands[this.GetCommandIndex(FinCommandID.OpenHiLowClose)].Enabled;
			Type[] array = CommandTable.studyTypes;
			for (int i = 0; i < array.Length; i++)
			{
				Type type = array[i];
				StudyAttribute studyType = StudiesList.LoadStudyType(type);
				object commandId = this.studyCommands[studyType.StudyType];
				if (commandId != null)
				{
					// Enabled reflects whether the bound data suits the study type.
					this.commands[this.GetCommandIndex((FinCommandID)commandId)].Enabled = studyType.IsGoodSourceData(settings);
				}
			}
			Analytical analytical = this.financial.Gallery.Analytical;
			StudiesCollection studies = analytical.Studies;
			foreach (Study study in studies)
			{
				StudyAttribute studyType = StudiesList.LoadStudyType(study);
				object commandId = this.studyCommands[studyType.StudyType];
				if (commandId == null)
				{
					continue;
				}
				Command command = this.commands[this.GetCommandIndex((FinCommandID)commandId)];
				// A disabled command keeps its Checked state, but its text is always replaced with
				// the study's name.
				if (command.Enabled)
				{
					command.Checked = study.Visible;
				}
				command.Text = study.Name;
			}
			bool parValue = analytical.IsAnalyticalCategoryBarVisible;
			this.commands[this.GetCommandIndex(FinCommandID.Legend)].Checked = parValue;
			this.commands[this.GetCommandIndex(FinCommandID.ZoomIn)].Checked = this.financial.IsZoomed;
		}
		commandList.IgnoreDirty = ignoreDirty;
		// One change notification is raised after all edits, once IgnoreDirty is back at the
		// caller's value.
		commandList.OnCommandChange(null, -1, -1, -1, -1);
	}

	static CommandTable()
	{
		CommandTable.studyTypes = new Type[] { typeof(Volume), typeof(OnBalanceVolume), typeof(MoneyFlowIndex), typeof(MACD), typeof(RelativeStrengthIndex) };
	}
}
}
