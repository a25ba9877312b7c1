/*
 * Connects an annotation toolbar and its command collection to an Annotations object and to a host
 * container. The constructor builds the commands and the toolbar, and SerializeToolBar can replace
 * both when settings are loaded. Commands arrive at OnCommand, which first raises events on
 * Annotations through DispatchCommand and then runs the built-in action on annotations.List.
 * UpdateCommandStates copies the current selection back into the commands' enabled, checked and
 * selected-index states. AttachToContainer and DetachFromContainer add and remove the bar and the
 * show/hide command, and DrawColorSwatch and ShowContextMenu read the container field, so they
 * need an attached container.
 */
namespace DravoTec.WinForms.Annotation
{
    using DravoTec.WinForms.Internal;
    using System;
    using System.Drawing;
    using System.Drawing.Drawing2D;
    using System.IO;
    using System.Resources;
    using System.Runtime.CompilerServices;

    /// <summary>
    /// Owns one ToolBar and the CommandCollection behind it, and routes their commands to a single
    /// Annotations instance.
    /// </summary>
    internal class AnnotationToolbar
    {
        /// <summary>
        /// Created in Initialize and possibly replaced by the toolbar that SerializeToolBar reads
        /// back.
        /// </summary>
        private ToolBar toolBar;
        /// <summary>
        /// The toolbar's command collection; when SerializeToolBar adopts a loaded toolbar, this
        /// becomes that toolbar's own collection.
        /// </summary>
        private CommandCollection commands;
        private Annotations annotations;
        /// <summary>
        /// Null until AttachToContainer and again after DetachFromContainer; InitCommands passes it
        /// as the link host, so during construction Init receives null.
        /// </summary>
        private IContainerX container;
        /// <summary>
        /// Id of the show/hide command in the container's collection; 0 means none is registered,
        /// which is the value AttachToContainer tests and DetachFromContainer restores.
        /// </summary>
        private int toolBarCommandId = 0;
        /// <summary>
        /// Maps the drawing-tool sub-index to the type to create; OnCommand reads it with e.nID2,
        /// so valid indices are 0 to 8, and index 0 selects no type (null), and UpdateCommandStates
        /// reverses it with Array.IndexOf to check FirstCommand plus that index.
        /// </summary>
        private Type[] objectTypes = new Type[] { null, typeof(AnnotationRectangle), typeof(AnnotationCircle), typeof(AnnotationArrow), typeof(AnnotationArc), typeof(AnnotationPicture), typeof(AnnotationText), typeof(AnnotationBalloon), typeof(AnnotationPolygon) };

        /// <summary>
        /// Stores annotations before Initialize because InitCommands loads its resources through
        /// it.
        /// </summary>
        public AnnotationToolbar(Annotations annotations)
        {
            this.annotations = annotations;
            this.Initialize();
        }

        /// <summary>
        /// Returns whichever toolbar is current, which can differ from the one made in the
        /// constructor after SerializeToolBar has run.
        /// </summary>
        [SpecialName]
        internal ToolBar ToolBarControl()
        {
            return this.toolBar;
        }

        [SpecialName]
        internal CommandCollection CommandItems()
        {
            return this.commands;
        }

        /// <summary>
        /// Persist.Serialize returns the toolbar to keep, so the field is always overwritten; the
        /// extra setup runs only when loading yields a toolbar, and the VisibleChanged handler is
        /// then hooked to that toolbar.
        /// </summary>
        internal void SerializeToolBar(bool saving, IPersistBase persist)
        {
            this.toolBar = (ToolBar) persist.Serialize("ToolBar", this.toolBar, null, 0);
            // When saving, or when nothing was loaded, nothing else is needed.
            if (saving || (this.toolBar == null))
            {
                return;
            }
            // A loaded toolbar without items takes over its own command collection and gets the
            // standard buttons; a toolbar that already has items is kept as loaded.
            if (!((IToolBar) this.toolBar).HasItems)
            {
                CommandCollection previous = this.commands;
                this.commands = this.toolBar.Commands;
                if (this.commands != null)
                {
                    // Commands are set up again unless bit 1 of the persist flags is set and the
                    // collection is the one already held; only the case where both hold skips
                    // InitCommands.
                    if (((((int) persist.Flags) & 1) == 0) || (previous != this.commands))
                    {
                        this.InitCommands();
                    }
                }
                // Runs whether or not a command collection came with the toolbar.
                this.InitToolBarButtons();
            }
            ((DockableBar) this.toolBar).VisibleChanged += new EventHandler(this.OnToolBarVisibleChanged);
        }

        /// <summary>
        /// Detaches first, so the container stops showing the bar and the toggle handler is removed
        /// before the commands are disposed.
        /// </summary>
        internal void Release()
        {
            this.DetachFromContainer();
            if (this.commands != null)
            {
                this.commands.Dispose();
            }
        }

        /// <summary>
        /// The commands are set up before the toolbar receives them, and the bar starts hidden, so
        /// showing it later raises OnToolBarVisibleChanged and turns the UI on.
        /// </summary>
        private void Initialize()
        {
            this.commands = new CommandCollection();
            this.InitCommands();
            this.toolBar = new ToolBar();
            ((IToolBar) this.toolBar).Commands = this.commands;
            this.InitToolBarButtons();
            ((DockableBar) this.toolBar).Visible = false;
            ((DockableBar) this.toolBar).VisibleChanged += new EventHandler(this.OnToolBarVisibleChanged);
        }

        /// <summary>
        /// Showing the toolbar sets EnableUI to true; hiding it leaves EnableUI as it was.
        /// </summary>
        private void OnToolBarVisibleChanged(object sender, EventArgs e)
        {
            if (((DockableBar) this.toolBar).Visible)
            {
                this.annotations.EnableUI = true;
            }
        }

        /// <summary>
        /// Hooks OnCommand and the owner-draw handlers, then initialises the collection from the
        /// "Commands" resource set, starting its ids at AnnCommandID.FirstCommand.
        /// </summary>
        private void InitCommands()
        {
            ((ICommandCollection) this.commands).CommandEvent += new CommandEventHandler(this.OnCommand);
            ResourceSet rs = this.annotations.LoadResourceSet("Commands", null);
            ICommandCollection commandList = this.commands;
            commandList.Init(rs, 0x10, (int) AnnCommandID.FirstCommand, 0x6600, 0x65ff, this.container as ILinkHost);
            commandList.DrawItem += new DrawItemCmdEventHandler(this.OnDrawItem);
            commandList.MeasureItem += new MeasureItemCmdEventHandler(this.OnMeasureItem);
            // Interactive is set last, after the handlers and Init are in place.
            commandList.Interactive = false;
        }

        /// <summary>
        /// The ids run from 0x6500 to 0x6515 with 0x650b left out, and -1 entries stand between the
        /// groups.
        /// </summary>
        private void InitToolBarButtons()
        {
            int[] cmds = new int[] { 0x6500, 0x6501, 0x6502, 0x6503, 0x6504, 0x6505, 0x6506, 0x6507, 0x6508, -1, 0x6509, 0x650a, -1, 0x650c, 0x650d, -1, 0x650e, 0x650f, -1, 0x6510, 0x6511, -1, 0x6512, 0x6513, 0x6514, 0x6515 };
            ((IToolBar) this.toolBar).Init(cmds);
        }

        /// <summary>
        /// Adds a show/hide command to the container's own collection under the sub-command list of
        /// its command 0x7330, with its checked state copied from the toolbar's visibility.
        /// </summary>
        internal void AddToolBarCommand(CommandCollection containerCommands)
        {
            ICommandCollection commands = containerCommands;
            // ReserveCommands(1) provides the one id kept in toolBarCommandId, which
            // AttachToContainer, OnToggleCommand and DetachFromContainer all compare against.
            this.toolBarCommandId = commands.ReserveCommands(1);
            Command Cmd = new Command(this.toolBarCommandId);
            containerCommands.Add(Cmd);
            Cmd.Text = this.annotations.GetResourceString("Toolbar");
            Cmd.Style = (CommandStyles) 1;
            Cmd.ImageIndex = -1;
            Cmd.Checked = ((DockableBar) this.toolBar).Visible;
            containerCommands[0x7330].SubCommands.Add(this.toolBarCommandId);
            // The handler is on the container's collection, so it sees every command there, and
            // OnToggleCommand filters by id.
            commands.CommandEvent += new CommandEventHandler(this.OnToggleCommand);
        }

        /// <summary>
        /// Sends BarEvent 2 to the toolbar only when DelayedInit(true) returns true; after that the
        /// container is stored, the bar is added, and the toggle command's check mark is brought in
        /// line with the bar's visibility.
        /// </summary>
        internal void AttachToContainer(IContainerX container)
        {
            if (((ICommandCollection) this.commands).DelayedInit(true))
            {
                ((IDockableBar) this.toolBar).BarEvent((BarEvent) 2, null);
            }
            this.container = container;
            this.container.AddBar((IDockableBar) this.toolBar, false);
            if (this.toolBarCommandId != 0)
            {
                // Skipped when AddToolBarCommand has not run, because the id is still 0.
                container.Commands[this.toolBarCommandId].Checked = ((DockableBar) this.toolBar).Visible;
            }
            // Runs after the container is set, so the palette indices of the colour commands can
            // be selected.
            this.UpdateCommandStates();
        }

        /// <summary>
        /// Does nothing when no container is attached, so repeated calls are harmless.
        /// </summary>
        internal void DetachFromContainer()
        {
            if (this.container != null)
            {
                CommandCollection commands = this.container.Commands;
                // IgnoreDirty is raised while the submenu entry and the bar are removed, then
                // restored to its saved value, so these removals run with it set.
                bool ignoreDirty = ((ICommandCollection) commands).IgnoreDirty;
                ((ICommandCollection) commands).IgnoreDirty = true;
                Command command = commands[0x7330];
                // The toggle id may be missing from the submenu (for example if it is 0), and then
                // nothing is removed.
                int index = command.SubCommands.IndexOf(this.toolBarCommandId);
                if (index >= 0)
                {
                    command.SubCommands.RemoveAt(index);
                }
                this.container.RemoveBar((IDockableBar) this.toolBar);
                ((ICommandCollection) commands).IgnoreDirty = ignoreDirty;
                this.container = null;
                ((ICommandCollection) commands).CommandEvent -= new CommandEventHandler(this.OnToggleCommand);
                // Resetting to 0 keeps a later AttachToContainer from touching a command that no
                // longer belongs to this toolbar.
                this.toolBarCommandId = 0;
            }
        }

        /// <summary>
        /// Only a plain execute (nNotify 0) for the registered id flips visibility; the visibility
        /// change then reaches OnToolBarVisibleChanged.
        /// </summary>
        internal void OnToggleCommand(object sender, CommandsEventArgs e)
        {
            if ((e.nID == this.toolBarCommandId) && (e.nNotify == 0))
            {
                ((DockableBar) this.toolBar).Visible = !((DockableBar) this.toolBar).Visible;
            }
        }

        /// <summary>
        /// Returns true when OnCommand should go on to the built-in action; notifications (nNotify
        /// not 0) pass straight through and raise no events.
        /// </summary>
        private bool DispatchCommand(CommandsEventArgs e)
        {
            if (e.nNotify != 0)
            {
                return true;
            }
            int userCmd = e.nID;
            // A sub-item adds its index to the base id; for example nID FirstCommand with nID2 3
            // is reported as FirstCommand + 3, while nID2 0 reports the base id.
            if (e.nID2 > 0)
            {
                userCmd += e.nID2;
            }
            AnnotationCommandEventArgs args = new AnnotationCommandEventArgs(userCmd);
            if (e.nID < (int) AnnCommandID.FirstCommand)
            {
                // Commands below FirstCommand have no built-in action here, so the event is the
                // only handling.
                this.annotations.OnUserCommand(args);
                return false;
            }
            this.annotations.OnInternalCommand(args);
            // A handler of OnInternalCommand that sets Handled stops the built-in action; user commands
            // below 0x6500 never reach the built-in switch.
            return !args.Handled;
        }

        /// <summary>
        /// A null sender skips DispatchCommand, so the built-in action runs without raising the
        /// user or internal command events.
        /// </summary>
        private void OnCommand(object sender, CommandsEventArgs e)
        {
            if ((sender != null) && !this.DispatchCommand(e))
            {
                return;
            }
            AnnCommandID annCmd = (AnnCommandID) e.nID;
            switch (annCmd)
            {
                case AnnCommandID.FirstCommand:
                    // Chooses the type of object the list will draw next; nID2 0 sets it to null.
                    this.annotations.List.ObjectType = this.objectTypes[e.nID2];
                    return;

                case AnnCommandID.FillColor:
                case AnnCommandID.BorderColor:
                    if (e.nNotify == 0)
                    {
                        // The same handler serves both colour commands; the flag is true only for
                        // the fill colour.
                        this.annotations.List.SetPaletteColor(e.nID2, annCmd == AnnCommandID.FillColor);
                    }
                    return;

                // Copies before deleting so the cut objects reach the clipboard, then refreshes
                // states because the selection is now gone.
                case AnnCommandID.Cut:
                    this.annotations.List.CopySelection();
                    this.annotations.List.DeleteSelection();
                    this.annotations.OnSelectionDeleted(EventArgs.Empty);
                    this.UpdateCommandStates();
                    return;

                case AnnCommandID.Copy:
                    // UpdatePasteState runs after the copy so Paste becomes enabled once the
                    // clipboard holds a ClipboardAnnotation.
                    this.annotations.List.CopySelection();
                    this.UpdateCommandStates();
                    this.UpdatePasteState();
                    return;

                case AnnCommandID.Paste:
                    // The clipboard is checked again here, which also refreshes Paste's enabled
                    // state; with no annotation data nothing is pasted.
                    if (this.UpdatePasteState())
                    {
                        this.annotations.List.PasteSelection();
                        this.annotations.OnSelectionChanged(EventArgs.Empty);
                        this.UpdateCommandStates();
                    }
                    return;

                case AnnCommandID.BringToFront:
                    this.annotations.List.SortObjectsAscending();
                    return;

                case AnnCommandID.SendToBack:
                    this.annotations.List.SortObjectsDescending();
                    return;

                case AnnCommandID.Group:
                    this.annotations.List.GroupSelection();
                    this.annotations.OnSelectionChanged(EventArgs.Empty);
                    this.UpdateCommandStates();
                    return;

                case AnnCommandID.Ungroup:
                    this.annotations.List.UngroupSelection();
                    this.annotations.OnSelectionChanged(EventArgs.Empty);
                    this.UpdateCommandStates();
                    return;

                case AnnCommandID.FlipVertical:
                    // Each flip or rotate is bracketed by ResetSelection(true) and ResetSelection(false) on
                    // the list around the change to the selection.
                    this.annotations.List.ResetSelection(true);
                    this.annotations.List.Selection.FlipBounds(false, -1);
                    this.annotations.List.ResetSelection(false);
                    return;

                case AnnCommandID.FlipHorizontal:
                    this.annotations.List.ResetSelection(true);
                    this.annotations.List.Selection.FlipBounds(true, -1);
                    this.annotations.List.ResetSelection(false);
                    return;

                case AnnCommandID.RotateRight:
                    this.annotations.List.ResetSelection(true);
                    this.annotations.List.Selection.RotateBounds(true, Point.Empty);
                    this.annotations.List.ResetSelection(false);
                    return;

                case AnnCommandID.RotateLeft:
                    this.annotations.List.ResetSelection(true);
                    this.annotations.List.Selection.RotateBounds(false, Point.Empty);
                    this.annotations.List.ResetSelection(false);
                    return;

                case AnnCommandID.Detach:
                    // The sub-item index is passed to SetAttachMode directly as the AttachMode
                    // value.
                    this.annotations.List.Selection.SetAttachMode((AttachMode) e.nID2);
                    return;

                case AnnCommandID.Lock:
                {
                    // The lock command's checked state picks which flags are applied: checked
                    // allows Modify alone, unchecked Move and Modify.
                    AnnotationFlags mode = this.commands[(int) AnnCommandID.Lock].Checked ? AnnotationFlags.Modify : (AnnotationFlags.Move | AnnotationFlags.Modify);
                    // Writes the chosen flags into each selected object's Enable attribute, and
                    // the state refresh then recomputes the lock check mark from those flags.
                    this.annotations.List.Selection.SetAttribute(StdAttr.Enable, 0, mode);
                    this.UpdateCommandStates();
                    return;
                }
                case AnnCommandID.Delete:
                    this.annotations.List.DeleteSelection();
                    this.annotations.OnSelectionDeleted(EventArgs.Empty);
                    this.UpdateCommandStates();
                    return;

                // An execute applies the chosen width; notification 1 only answers with a size of
                // 5 by 1, and any other notification is ignored.
                case AnnCommandID.BorderWidth:
                    switch (e.nNotify)
                    {
                        case 0:
                            // Sub-item 0 means width 1; DrawBorderLine draws the same index with a
                            // pen of SubIndex + 1, and UpdateCommandStates selects Width - 1, so
                            // width 3 shows as index 2.
                            this.annotations.List.Selection.SetAttribute(StdAttr.BorderWidth, 0, e.nID2 + 1);
                            this.annotations.List.ResetSelection(true);
                            return;

                        case (CommandEventNotify) 1:
                            e.size = new Size(5, 1);
                            return;
                    }
                    return;

                case AnnCommandID.BorderStyle:
                    switch (e.nNotify)
                    {
                        case 0:
                            // The sub-item index is cast straight to DashStyle, the same mapping
                            // DrawBorderLine uses to paint the item and UpdateCommandStates uses
                            // to select it.
                            this.annotations.List.Selection.SetAttribute(StdAttr.BorderStyle, 0, (DashStyle) e.nID2);
                            this.annotations.List.ResetSelection(true);
                            return;

                        case (CommandEventNotify) 1:
                            e.size = new Size(5, 1);
                            return;
                    }
                    return;

                case AnnCommandID.ChangeFont:
                    try
                    {
                        // Works on the first selected object only; an empty selection or an object
                        // that is not AnnotationText throws, and the catch below ends the command
                        // without effect.
                        AnnotationText text = (AnnotationText) this.annotations.List.Selection[0];
                        System.Windows.Forms.FontDialog fontDialog = new System.Windows.Forms.FontDialog();
                        fontDialog.ShowColor = true;
                        fontDialog.Color = text.TextColor;
                        fontDialog.Font = text.Font;
                        // Font and colour are written back only when the dialog returns OK.
                        if (fontDialog.ShowDialog() == System.Windows.Forms.DialogResult.OK)
                        {
                            text.Font = fontDialog.Font;
                            text.TextColor = fontDialog.Color;
                            text.Refresh();
                        }
                    }
                    catch
                    {
                    }
                    return;

                case AnnCommandID.LoadPicture:
                    try
                    {
                        // As with fonts, only the first selected object is used, and a wrong type,
                        // cancelled file or unreadable image ends quietly in the catch.
                        AnnotationPicture picture = (AnnotationPicture) this.annotations.List.Selection[0];
                        System.Windows.Forms.OpenFileDialog dialog = new System.Windows.Forms.OpenFileDialog();
                        dialog.Filter = this.annotations.GetResourceString("PictureFilter");
                        if (dialog.ShowDialog() == System.Windows.Forms.DialogResult.OK)
                        {
                            picture.Refresh();
                            Stream stream = dialog.OpenFile();
                            picture.LoadFromStream(stream);
                            // Only Original-mode pictures are resized to the image; other modes keep
                            // their bounds.
                            if (picture.Mode == AnnImageMode.Original)
                            {
                                picture.SizeToFit();
                            }
                            picture.Refresh();
                        }
                    }
                    catch
                    {
                    }
                    return;
            }
        }

        /// <summary>
        /// Gives the border width and border style items a width of 90; other items keep the width
        /// they were given.
        /// </summary>
        internal void OnMeasureItem(object sender, MeasureItemCmdEventArgs e)
        {
            AnnCommandID id = (AnnCommandID) e.Index;
            switch (id)
            {
                case AnnCommandID.BorderWidth:
                case AnnCommandID.BorderStyle:
                    e.ItemWidth = 90;
                    return;

                default:
                    return;
            }
        }

        /// <summary>
        /// Only the colour, width and style commands are painted here; other ids are left
        /// unchanged.
        /// </summary>
        internal void OnDrawItem(object sender, DrawItemCmdEventArgs e)
        {
            AnnCommandID id = (AnnCommandID) e.Index;
            switch (id)
            {
                case AnnCommandID.FillColor:
                case AnnCommandID.BorderColor:
                    this.DrawColorSwatch(e, id);
                    return;

                case AnnCommandID.BorderWidth:
                case AnnCommandID.BorderStyle:
                    this.DrawBorderLine(e, id);
                    return;
            }
        }

        /// <summary>
        /// Paints the palette colour at the item's sub-index, using palette[0] when the sub-index
        /// is negative; SetPaletteColor and UpdateCommandStates use the same palette indexing.
        /// </summary>
        internal void DrawColorSwatch(DrawItemCmdEventArgs e, AnnCommandID command)
        {
            Rectangle bounds = e.Bounds;
            int subIndex = e.SubIndex;
            Color[] palette = this.container.GetPaletteColors();
            Color colour = palette[(subIndex >= 0) ? subIndex : 0];
            // The swatch starts square, using the item height as its width.
            bounds.Width = bounds.Height;
            // With state bit 0x1000 set the swatch becomes a 5-pixel strip at the bottom; for a 22
            // by 22 item that is 18 by 5 at X + 2, while otherwise Inflate(-3, -3) leaves a 16 by
            // 16 square.
            if ((((int) e.State) & 0x1000) != 0)
            {
                bounds.X += 2;
                bounds.Y = bounds.Bottom - 5;
                bounds.Width -= 4;
                bounds.Height = 5;
            }
            else
            {
                bounds.Inflate(-3, -3);
            }
            Brush brush = new SolidBrush(colour);
            e.Graphics.FillRectangle(brush, bounds);
            e.Graphics.DrawRectangle(SystemPens.ControlDark, bounds);
            brush.Dispose();
        }

        /// <summary>
        /// Draws a horizontal line sample for a border width or style sub-item; a negative
        /// sub-index draws nothing.
        /// </summary>
        internal void DrawBorderLine(DrawItemCmdEventArgs e, AnnCommandID command)
        {
            if (e.SubIndex < 0)
            {
                return;
            }
            Rectangle bounds = e.Bounds;
            // With state bit 0x1000 set, the sample is limited to a square as wide as the item is
            // tall.
            if ((((int) e.State) & 0x1000) != 0)
            {
                bounds.Width = bounds.Height;
            }
            Pen pen = null;
            if (command == AnnCommandID.BorderWidth)
            {
                // Sub-index 0 gives a 1-pixel pen, matching width nID2 + 1 in OnCommand; style
                // samples use a 2-pixel pen with the sub-index cast to DashStyle.
                pen = new Pen(Color.Black, (float) (e.SubIndex + 1));
            }
            else
            {
                pen = new Pen(Color.Black, 2f);
                pen.DashStyle = (DashStyle) e.SubIndex;
            }
            // Vertical middle of the item; for Y 10 and Bottom 26 the line is drawn at y 18, from
            // X + 2 to Right - 2.
            int y = (bounds.Y + bounds.Bottom) / 2;
            e.Graphics.DrawLine(pen, bounds.X + 2, y, bounds.Right - 2, y);
            pen.Dispose();
        }

        /// <summary>
        /// Paste is available only while EnableUI is true and the clipboard holds
        /// ClipboardAnnotation data; any exception from clipboard access leaves it false, and the
        /// Paste command is updated in every case.
        /// </summary>
        private bool UpdatePasteState()
        {
            bool avail = false;
            try
            {
                if (this.annotations.EnableUI)
                {
                    avail = System.Windows.Forms.Clipboard.GetDataObject().GetDataPresent(typeof(ClipboardAnnotation));
                }
            }
            catch
            {
            }
            this.commands[(int) AnnCommandID.Paste].Enabled = avail;
            return avail;
        }

        internal void UpdateCommandStates()
        {
            // A type not in objectTypes leaves the tool buttons as they are; a null type matches
            // index 0.
            int nIndex = Array.IndexOf(this.objectTypes, this.annotations.List.ObjectType);
            if (nIndex >= 0)
            {
                this.commands[(int) AnnCommandID.FirstCommand + nIndex].Checked = true;
            }
            // The flags start with Move and Modify set and are ANDed with each selected object's
            // flags, so a bit stays set only if every object has it.
            AnnotationFlags enabled = AnnotationFlags.Move | AnnotationFlags.Modify;
            // From here, selected means there is a selection and every selected object allows
            // Modify; the loops and commands below all use this narrowed value.
            bool selected = this.annotations.List.HasSelection();
            if (selected)
            {
                foreach (AnnotationObject current in this.annotations.List.Selection)
                {
                    AnnotationFlags mask = (AnnotationFlags) current.GetAttribute(StdAttr.Enable, 0);
                    enabled &= mask;
                    // One object without Modify disables every selection command, even when the
                    // others allow it.
                    if ((mask & AnnotationFlags.Modify) == 0)
                    {
                        selected = false;
                    }
                }
            }
            // Enables or disables every id from BringToFront to 0x6519 inclusive, then a second
            // run from Delete to LoadPicture.
            int i = (int) AnnCommandID.BringToFront;
            while (i <= 0x6519)
            {
                this.commands[i].Enabled = selected;
                i++;
            }
            i = (int) AnnCommandID.Delete;
            while (i <= (int) AnnCommandID.LoadPicture)
            {
                this.commands[i].Enabled = selected;
                i++;
            }
            // Delete is already covered by the loop above; Lock is left out of both ranges, so it
            // stays enabled.
            this.commands[(int) AnnCommandID.Delete].Enabled = selected;
            this.commands[(int) AnnCommandID.Cut].Enabled = selected;
            this.commands[(int) AnnCommandID.Copy].Enabled = selected;
            // With no selection, enabled keeps Move and Modify, so the colour commands stay
            // available for the list's default colours.
            bool canColor = (enabled & AnnotationFlags.Modify) != 0;
            this.commands[(int) AnnCommandID.FillColor].Enabled = canColor;
            this.commands[(int) AnnCommandID.BorderColor].Enabled = canColor;
            bool multiple = this.annotations.List.HasMultipleSelection();
            // The palette pickers are synced when nothing editable is selected, showing the list's
            // defaults, or when one object is selected, showing its colours; if a selected object
            // lacks Modify, the defaults are shown even though something is selected.
            if (!selected || !multiple)
            {
                Color fill;
                Color borderColour;
                if (!selected)
                {
                    fill = this.annotations.List.ObjectColor;
                    borderColour = this.annotations.List.BorderColor;
                }
                else
                {
                    AnnotationObject first = this.annotations.List.Selection[0];
                    fill = first.Color;
                    borderColour = first.Border.Color;
                }
                if (this.container != null)
                {
                    Color[] palette = this.container.GetPaletteColors();
                    int fillIndex = Array.IndexOf<Color>(palette, fill);
                    // A colour missing from the palette leaves that picker's previous selected
                    // index in place.
                    if (fillIndex >= 0)
                    {
                        this.commands[(int) AnnCommandID.FillColor].SubCommands.SelectedIndex = fillIndex;
                    }
                    int borderIndex = Array.IndexOf<Color>(palette, borderColour);
                    if (borderIndex >= 0)
                    {
                        this.commands[(int) AnnCommandID.BorderColor].SubCommands.SelectedIndex = borderIndex;
                    }
                }
            }
            // Without an editable selection, the group, lock and single-object states below and
            // the final OnCommandChange call are skipped.
            if (!selected)
            {
                return;
            }
            // CanEditSelection sets both Ungroup's enabled state and Group's check mark, while
            // Group is enabled only for a multiple selection.
            bool grouped = this.annotations.List.CanEditSelection();
            this.commands[(int) AnnCommandID.Group].Enabled = multiple;
            this.commands[(int) AnnCommandID.Ungroup].Enabled = grouped;
            this.commands[(int) AnnCommandID.Group].Checked = grouped;
            // The lock button shows as checked when any selected object has Move cleared.
            this.commands[(int) AnnCommandID.Lock].Checked = (enabled & AnnotationFlags.Move) == 0;
            // Per-object states are set only for a single selection; for several objects, font and
            // picture keep the value from the loop above.
            if (!multiple)
            {
                AnnotationObject ao0 = this.annotations.List.Selection[0];
                int position = (int) ao0.AttachedPosition;
                // The attach-position commands are numbered from 0x6517 by the object's
                // AttachedPosition value.
                this.commands[0x6517 + position].Checked = true;
                this.commands[(int) AnnCommandID.BorderWidth].SubCommands.SelectedIndex = ao0.Border.Width - 1;
                this.commands[(int) AnnCommandID.BorderStyle].SubCommands.SelectedIndex = (int) ao0.Border.Style;
                // These override the enabled value set by the loop above, so only a text object
                // enables ChangeFont and only a picture enables LoadPicture.
                this.commands[(int) AnnCommandID.ChangeFont].Enabled = ao0 is AnnotationText;
                this.commands[(int) AnnCommandID.LoadPicture].Enabled = ao0 is AnnotationPicture;
            }
            ((ICommandCollection) this.commands).OnCommandChange(null, -1, -1, -1, -1);
        }

        /// <summary>
        /// Refreshes every command state before showing menu 28 at the given location in the
        /// container's window, so an attached container is required.
        /// </summary>
        internal void ShowContextMenu(Point location, AnnotationMode mode)
        {
            this.UpdateCommandStates();
            ((ICommandCollection) this.commands).ShowCommandMenu(null, 28, this.container.Window, location, null, 0, null);
        }
    }
}
