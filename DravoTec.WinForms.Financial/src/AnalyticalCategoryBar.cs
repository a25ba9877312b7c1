/*
 * Builds a bar, docked on the left by default, with four categories: a price studies list, a
 * technical studies list, a drawing features list headed by a configuration item, and a property
 * grid for the object picked in those lists. Assigning the owning Financial object rebuilds the
 * layout, which fills the lists from the StudiesList type table and the chart's current studies
 * and drawings, then picks a starting category. One Click handler turns list events into
 * visibility toggles, new studies, the drawing-features command menu, or loading an object into
 * the grid. Categories are found by position, so the order in which CreateCategoryBarLayout adds
 * them is relied on throughout.
 */
namespace DravoTec.WinForms.Financial;

using DravoTec.WinForms.CategBar;
using DravoTec.WinForms.CategBar.Internal;
using DravoTec.WinForms.Internal;
using System;
using DravoTec.WinForms.Financial.Internal;
using System.Security;
using System.Security.Permissions;
using System.Collections;
using System.ComponentModel;
using System.Windows.Forms;
using System.Drawing;
using System.Drawing.Design;
using System.Resources;

#pragma warning disable CS0618, CS0108, CS0067, CS0169
/// <summary>
/// The <see cref="AnalyticalCategoryBar"></see> embeds a CategoryBar control into the <see cref="Financial"></see> object
/// </summary>
[TypeConverter(typeof(ExpandableObjectConverter))]
public sealed class AnalyticalCategoryBar : CategoryBar, DravoTec.WinForms.Internal.IPersistable
{
    /// <summary>
    /// Owning Financial object; LoadImages, the list builders and every study or drawing lookup
    /// read through it, so it must be set before any of them run.
    /// </summary>
    Financial financial;

    internal Financial Financial
    {
        get
        {
            return this.financial;
        }
        set
        {
            // The layout is rebuilt only when the owner extension actually changes. The bar is
            // re-added to the container on every assignment, and a null value fails there because
            // Container is read unconditionally.
            this.financial = value;
            if (((ICategoryBar)this).OwnerExtension != this.financial)
            {
                ((ICategoryBar)this).OwnerExtension = this.financial;
                this.CreateLayout();
            }
            this.financial.Container.AddBar(this, false);
        }
    }

    internal bool IsAttached
    {
        get
        {
            // True only when an owner is set and that owner reports itself attached;
            // InitializeStudiesControls and the Visible setter skip their work otherwise.
            return ((this.financial != null) && this.financial.IsAttached);
        }
    }

    /// <summary>
    /// Position of the selected category in Categories, or -1 for none. The constructor sets -1, so
    /// SelectInitialCategory picks a category from the study lists unless a stored value was read
    /// back.
    /// </summary>
    int CurrentCategory;

    /// <summary>
    /// Scroll offset of the selected list category, saved when persisting and pushed back into the
    /// list by SetCurrentCategory.
    /// </summary>
    int ScrollPosition;

    void DravoTec.WinForms.Internal.IPersistable.Serialize(bool storing, IPersistBase io)
    {
        // The base state goes first, then the category index, which is written in every case with
        // -1 as its default.
        base.Serialize(storing, io);
        io.Serialize("CurrentCategory", ref this.CurrentCategory, -1);
        FileContents all = (FileContents)io.FileContents;
        // Without the studies flag in the file contents, the scroll position is neither written
        // nor read.
        if ((all & FileContents.File_Studies) == 0)
        {
            return;
        }
        // The live scroll offset is copied into the field before it is serialized, so a save
        // writes the list's current position rather than the value last restored.
        if (storing && this.IsListCategory(this.SelectedCategory))
        {
            this.ScrollPosition = ((CategoryList)this.SelectedCategory.Client).ScrollPosition;
        }
        io.Serialize("ScrollPosition", ref this.ScrollPosition, 0);
    }

    [NotifyParentProperty(true)]
    public override bool Visible
    {
        get
        {
            return base.Visible;
        }
        set
        {
            base.Visible = value;
            // When the analytical gallery is the current one, any drag in progress there is reset
            // whenever the bar is shown or hidden.
            if (IsAttached)
            {
                if (this.financial.Gallery.Current == Galleries.Gallery.Analytical)
                {
                    this.financial.Gallery.Analytical.ResetDragState();
                }
            }
        }
    }

    void SetCurrentCategory(Category category)
    {
        // The index is recorded before the selection changes, so persisting afterwards stores the
        // category just chosen.
        this.CurrentCategory = this.Categories.IndexOf(category);
        this.SelectedCategory = category;
        if ((category == null))
        {
            return;
        }
        if (!this.IsListCategory(category))
        {
            return;
        }
        // The list's selected item is activated first, loading its object into the property grid;
        // only then is the saved scroll offset applied to the list.
        this.OnCategorySelected(category);
        ((CategoryList)category.Client).ScrollPosition = this.ScrollPosition;
    }

    /// <summary>
    /// Handles the bar's Click event, which CreateLayout subscribes and DisposeLayout removes.
    /// </summary>
    void CategoryButtonClick(object sender, CategoryEventArgs e)
    {
        CategoryEvent categoryEvent = e.CategoryEvent;
        if (categoryEvent == CategoryEvent.SelectionChanged)
        {
            // A newly selected category starts scrolled to the top rather than reusing the
            // previous list's offset.
            this.ScrollPosition = 0;
            SetCurrentCategory(e.Category);
            return;
        }
        // A checkbox toggle does not return early: after flipping visibility it falls through to
        // the activation code below, so the toggled item is also shown in the property grid.
        if (categoryEvent == CategoryEvent.CheckedChanged)
        {
            if ((e.CategoryObject is DrawingsListItem))
            {
                DrawingFeature drawingFeature = (e.CategoryObject as DrawingsListItem).GetDrawingFeature();
                drawingFeature.Visible = !drawingFeature.Visible;
            }
            else
            {
                if ((e.CategoryObject is StudyCategoryItem))
                {
                    StudyCategoryItem studyCategoryItem = (e.CategoryObject as StudyCategoryItem);
                    StudiesCollection studiesCollection = this.financial.Gallery.Analytical.Studies;
                    // Studies are matched by type. If the chart has none of that type, the item's
                    // study is added; otherwise the first match has its visibility flipped.
                    Study study = studiesCollection.FindStudy(studyCategoryItem.StudyInfo.StudyType);
                    if ((study == null))
                    {
                        studiesCollection.Add(studyCategoryItem.GetStudy());
                    }
                    else
                    {
                        study.Visible = !study.Visible;
                    }
                }
            }
        }
        else if (categoryEvent != CategoryEvent.ItemSelected)
        {
            return;
        }
        if ((e.CategoryObject == null))
        {
            return;
        }
        // ConfigureFeaturesItem is tested before the general CategoryItem branch, so it opens the
        // command menu for the DrawingFeatures command at the item's menu location instead of
        // being activated.
        if ((e.CategoryObject is ConfigureFeaturesItem))
        {
            ConfigureFeaturesItem configureFeaturesItem = (e.CategoryObject as ConfigureFeaturesItem);
            ((ICommandCollection)this.financial.Gallery.Analytical.commands).ShowCommandMenu(this.financial.Gallery.Analytical.commands[this.financial.Commands.GetCommandIndex(FinCommandID.DrawingFeatures)], 19, ((IDockableBar)this).Control, configureFeaturesItem.GetMenuLocation(), null, CommandMenuFlags.None, null);
        }
        else if ((e.CategoryObject is CategoryItem))
        {
            this.CategoryItemActivate((e.CategoryObject as CategoryItem));
        }
        // The bar is redrawn after every event that reaches this point, including check toggles.
        this.Refresh();
    }

    /// <summary>
    /// Appends a category; its position in Categories is what GetCategory later relies on.
    /// </summary>
    Category Add(int picture, string text, ICategory client)
    {
        Category category = this.Categories.Add();
        category.Picture = picture;
        category.Text = text;
        category.Client = client;
        return category;
    }

    /// <summary>
    /// Base list for every category: single selection, with the selected row highlighted across its
    /// full width.
    /// </summary>
    CategoryList CreateListControl()
    {
        CategoryList categoryList = new CategoryList();
        categoryList.Mode = CategoryListMode.CategorySelected;
        categoryList.ShowSelected = true;
        categoryList.ShowFullRow = true;
        return categoryList;
    }

    CategoryList CreateListControl(bool priceStudies)
    {
        // Items are added before AttachStudiesListControl runs, because it chooses the selection
        // from the items already present.
        CategoryList categoryList = CreateListControl();
        PopulateStudiesListControl(categoryList, priceStudies);
        AttachStudiesListControl(categoryList, priceStudies);
        return categoryList;
    }

    /// <summary>
    /// Study items are checkable so their checkbox can toggle the study's visibility through
    /// CategoryButtonClick.
    /// </summary>
    StudyCategoryItem CreateStudyListItem(Type studyType)
    {
        return new StudyCategoryItem(this.financial, studyType)
        {
            CheckBox = true,
            Picture = 4,
            Selectable = true
        };
    }

    DrawingsListItem CreateDrawingsListItem(DrawingFeature drawingFeature)
    {
        return new DrawingsListItem(drawingFeature);
    }

    void PopulateStudiesListControl(CategoryList categoryList, bool priceStudies)
    {
        // StudiesList.Types is split at EndPricesStudy: price studies take indices 0 up to
        // EndPricesStudy - 1, technical studies take the rest. For example, with EndPricesStudy =
        // 3 and 10 types, the price list gets types 0 to 2 and the technical list gets types 3 to
        // 9.
        int start = StudiesList.EndPricesStudy;
        int end = StudiesList.EndPricesStudy;
        if (priceStudies)
        {
            start = 0;
        }
        else
        {
            end = StudiesList.Types.Length;
        }
        for (int index = start; (index < end); index++)
        {
            categoryList.Items.Add(this.CreateStudyListItem(StudiesList.Types[index]));
        }
        if ((categoryList.Items.Count > 0))
        {
            // The first item is selected by default; AttachStudiesListControl may move the
            // selection later.
            categoryList.SelectedIndex = 0;
        }
        this.UpdateStudiesListControl(categoryList, priceStudies);
    }

    /// <summary>
    /// Adds one extra item for each StaticStudy or SimpleMovingAverage instance on this side, after
    /// the fixed per-type items; every other study updates the existing item for its type.
    /// InitializeStudiesControls depends on this layout.
    /// </summary>
    void UpdateStudiesListControl(CategoryList categoryList, bool priceStudies)
    {
        Study study;
        foreach (object obj in this.financial.Gallery.Analytical.Studies)
        {
            study = (Study)obj;
            if ((study.IsPriceStudy != priceStudies))
            {
                continue;
            }
            Type type = study.GetType();
            if ((type == typeof(StaticStudy)) || (type == typeof(SimpleMovingAverage)))
            {
                categoryList.Items.Add(this.CreateStudyListItem(type));
                continue;
            }
            int index = this.GetStudyItemIndex(categoryList, type);
            if ((index != -1))
            {
                (categoryList.Items[index] as StudyCategoryItem).Update(study);
            }
        }
    }

    /// <summary>
    /// Selects the lowest-positioned item holding a visible study of this side. For example, with 8
    /// items and visible studies at items 5 and 2, item 2 is selected.
    /// </summary>
    void AttachStudiesListControl(CategoryList categoryList, bool priceStudies)
    {
        int index = categoryList.Items.Count;
        foreach (object obj in this.financial.Gallery.Analytical.Studies)
        {
            Study study = (Study)obj;
            if ((study.IsPriceStudy != priceStudies))
            {
                continue;
            }
            if ((!study.Visible))
            {
                continue;
            }
            // A visible study with no matching item yields -1, which is lower than any position
            // and leaves the selection set by PopulateStudiesListControl unchanged.
            int studyIndex = this.GetStudyItemIndex(categoryList, study);
            if ((studyIndex < index))
            {
                index = studyIndex;
            }
        }
        // With no visible study, the first item is chosen, or nothing when the list is empty.
        if ((index == categoryList.Items.Count))
        {
            if ((index > 0))
            {
                index = 0;
            }
            else
            {
                index = -1;
            }
        }
        if ((index != -1))
        {
            categoryList.SelectedIndex = index;
        }
    }

    /// <summary>
    /// Every item in the list must be a StudyCategoryItem, since each one is cast and queried
    /// without a null check.
    /// </summary>
    int GetStudyItemIndex(CategoryList control, Study study)
    {
        for (int index = 0; index < control.Items.Count; index++)
        {
            if ((control.Items[index] as StudyCategoryItem).Contains(study))
            {
                return index;
            }
        }
        return -1;
    }

    /// <summary>
    /// Returns the first item whose study type equals the given type, or -1 if none matches.
    /// </summary>
    int GetStudyItemIndex(CategoryList control, System.Type studyType)
    {
        for (int index = 0; index < control.Items.Count; index++)
        {
            if (((control.Items[index] as StudyCategoryItem).GetStudyType() == studyType))
            {
                return index;
            }
        }
        return -1;
    }

    CategoryList CreatePriceStudiesList()
    {
        return this.CreateListControl(true);
    }

    CategoryList CreateTechnicalStudiesList()
    {
        return this.CreateListControl(false);
    }

    /// <summary>
    /// Uses the enum value directly as a position in Categories, so Open, High, Low and Close map
    /// to the price, technical, drawing and property grid categories only while their values match
    /// the order of the Add calls in CreateCategoryBarLayout. A value outside the range gives null.
    /// </summary>
    Category GetCategory(PriceField field)
    {
        int index = (int)field;
        if ((index < 0) || (index >= this.Categories.Count))
        {
            return null;
        }
        return this.Categories[index];
    }

    CategoryList GetCategoryList(PriceField field)
    {
        Category category = this.GetCategory(field);
        if ((category == null))
        {
            return null;
        }
        // A direct cast, so callers pass only fields whose category holds a list, never the
        // property grid host.
        return (CategoryList)category.Client;
    }

    CategoryList PriceStudiesList
    {
        get
        {
            return GetCategoryList(PriceField.Open);
        }
    }

    CategoryList TechnicalStudiesList
    {
        get
        {
            return GetCategoryList(PriceField.High);
        }
    }

    Category PriceStudies
    {
        get
        {
            return GetCategory(PriceField.Open);
        }
    }

    Category TechnicalStudies
    {
        get
        {
            return GetCategory(PriceField.High);
        }
    }

    CategoryList DrawingFeaturesList
    {
        get
        {
            return GetCategoryList(PriceField.Low);
        }
    }

    Category DrawingFeatures
    {
        get
        {
            return GetCategory(PriceField.Low);
        }
    }

    Category CurrentObjectCategory
    {
        get
        {
            return GetCategory(PriceField.Close);
        }
    }

    /// <summary>
    /// False for a null category, a category without a client, or one whose client is not a
    /// CategoryList, such as the property grid host.
    /// </summary>
    bool IsListCategory(Category category)
    {
        if ((category == null))
        {
            return false;
        }
        if ((category.Client == null))
        {
            return false;
        }
        return (category.Client is CategoryList);
    }

    /// <summary>
    /// Syncs each study item's check state and caption with the chart's studies, finding each item
    /// by the positions that PopulateStudiesListControl and UpdateStudiesListControl gave it.
    /// </summary>
    void InitializeStudiesControls()
    {
        if ((!this.IsAttached))
        {
            return;
        }
        CategoryList priceStudiesList = this.PriceStudiesList;
        CategoryList technicalStudiesList = this.TechnicalStudiesList;
        if (((priceStudiesList == null) && (technicalStudiesList == null)))
        {
            return;
        }
        int priceStudyItemsCount = 0;
        int technicalStudyItemsCount = 0;
        foreach (object obj in this.financial.Gallery.Analytical.Studies)
        {
            Study study = (Study)obj;
            // Studies whose side has no list are skipped.
            if (((study.IsPriceStudy ? priceStudiesList : technicalStudiesList) == null))
            {
                continue;
            }
            Type type = study.GetType();

            CategoryItem studyListItem;
            // Multi-instance types are taken in the order the studies appear, after the fixed
            // items. For example, with EndPricesStudy = 3 and 10 types, the technical list has 7
            // fixed items, so the first technical SimpleMovingAverage is item 7 and the next is
            // item 8.
            if ((type == typeof(StaticStudy)) || (type == typeof(SimpleMovingAverage)))
            {
                if ((study.IsPriceStudy))
                {
                    studyListItem = priceStudiesList.Items[(StudiesList.EndPricesStudy + priceStudyItemsCount++)];
                }
                else
                {
                    studyListItem = technicalStudiesList.Items[((StudiesList.Types.Length - StudiesList.EndPricesStudy) + technicalStudyItemsCount++)];
                }
            }
            else
            {
                // Types absent from StudiesList are skipped. For the others, the fixed index maps
                // straight to the price list, or is shifted down by EndPricesStudy in the
                // technical list.
                int index = StudiesList.StudyIndex(type);
                if ((index < 0))
                {
                    continue;
                }
                if ((index < StudiesList.EndPricesStudy))
                {
                    studyListItem = priceStudiesList.Items[index];
                }
                else
                {
                    studyListItem = technicalStudiesList.Items[(index - StudiesList.EndPricesStudy)];
                }
            }

            studyListItem.Checked = study.Visible;
            // The caption is written only when it differs from the study's name.
            if ((studyListItem.Text != study.Name))
            {
                studyListItem.Text = study.Name;
            }
        }
    }

    /// <summary>
    /// Creates and populates the contents of the categories.
    /// </summary>
    void CreateLayout()
    {
        // If the UnmanagedCode permission demand fails, allowAddRemove is cleared, so the property
        // grid category is created hidden and without a client.
        try
        {
            SecurityPermission securityPermission = new SecurityPermission(SecurityPermissionFlag.UnmanagedCode);
            securityPermission.Demand();
        }
        catch
        {
            allowAddRemove = false;
        }
        // The old categories are cleared and the handler removed before rebuilding, so repeated
        // calls keep only one Click subscription.
        DisposeLayout();
        LoadImages();
        CreateCategoryBarLayout();
        this.Click += CategoryButtonClick;
    }

    internal void RefreshStudyStates()
    {
        this.InitializeStudiesControls();
    }

    /// <summary>
    /// Returns null when the selected category is not a list; otherwise the index must be within
    /// that list's item count.
    /// </summary>
    internal CategoryItem GetStudyItem(int i)
    {
        if ((this.IsListCategory(this.SelectedCategory) == false))
        {
            return null;
        }
        return (this.SelectedCategory.Client as CategoryList).Items[i];
    }

    /// <summary>
    /// Created lazily by the PropertyGridContainer property; RefreshPropertyGrid tests it directly
    /// so that it never creates the container.
    /// </summary>
    PropertyGridContainer PropertyGridContainer_Field;

    PropertyGridContainer CreatePropertyGridContainer()
    {
        PropertyGridContainer result;
        result = new PropertyGridContainer();
        System.Windows.Forms.PropertyGrid propertyGrid;
        propertyGrid = result.PropertyGrid;
        propertyGrid.ToolbarVisible = false;
        // The grid's background matches the bar's face colour; the toolbar, help pane, command
        // pane and sorting are turned off.
        propertyGrid.ViewBackColor = this.Colors.Face;
        propertyGrid.CommandsVisibleIfAvailable = false;
        propertyGrid.HelpVisible = false;
        propertyGrid.PropertySort = System.Windows.Forms.PropertySort.NoSort;
        return result;
    }

    PropertyGridContainer PropertyGridContainer
    {
        get
        {
            if ((this.PropertyGridContainer_Field == null))
            {
                this.PropertyGridContainer_Field = this.CreatePropertyGridContainer();
            }
            return this.PropertyGridContainer_Field;
        }
    }

    void EditStudy(Study study)
    {
        // The property grid category's caption is set to the object's name before the grid is
        // shown.
        this.CurrentObjectCategory.Text = study.Name;
        this.AddCurrentObjectCategory(study);
    }

    void EditDrawingFeature(DrawingFeature drawingFeature)
    {
        this.CurrentObjectCategory.Text = drawingFeature.Name;
        this.AddCurrentObjectCategory(drawingFeature);
    }

    /// <summary>
    /// Any item that is neither a study item nor a drawings item is cast to ConfigureFeaturesItem,
    /// so other item types fail the cast.
    /// </summary>
    void CategoryItemActivate(CategoryItem item)
    {
        if ((item is StudyCategoryItem))
        {
            this.ActivateStudiesListItem((item as StudyCategoryItem));
        }
        else
        {
            if ((item is DrawingsListItem))
            {
                this.ActivateDrawingsListItem((item as DrawingsListItem));
            }
            else
            {
                this.ActivateNewDrawingFeatureListItem((ConfigureFeaturesItem)item);
            }
        }
    }

    void ActivateStudiesListItem(StudyCategoryItem item)
    {
        if ((item != null))
        {
            this.EditStudy(item.GetStudy());
        }
    }

    void OnCategorySelected(Category category)
    {
        // Activating the selected item makes switching categories show that item's object in the
        // property grid.
        CategoryList categoryList = (CategoryList)category.Client;
        if ((categoryList != null))
        {
            if ((categoryList.SelectedIndex != -1))
            {
                this.CategoryItemActivate(categoryList.Items[categoryList.SelectedIndex]);
            }
        }
    }

    void ActivateDrawingsListItem(DrawingsListItem drawingsItem)
    {
        if ((drawingsItem != null))
        {
            this.EditDrawingFeature(drawingsItem.GetDrawingFeature());
        }
    }

    /// <summary>
    /// The configuration header has nothing to edit, so the caption is cleared and the grid
    /// category is hidden.
    /// </summary>
    void ActivateNewDrawingFeatureListItem(ConfigureFeaturesItem drawingsItem)
    {
        this.CurrentObjectCategory.Text = string.Empty;
        this.AddCurrentObjectCategory(null);
    }

    void EditObject(object propertyObject)
    {
        this.PropertyGridContainer.PropertyGrid.SelectedObject = propertyObject;
    }

    /// <summary>
    /// Loads an object into the property grid and shows or hides the grid category. A null object
    /// hides the category.
    /// </summary>
    void AddCurrentObjectCategory(object propertyObject)
    {
        Category category = this.CurrentObjectCategory;
        // When allowAddRemove is false the grid is never given an object.
        if (this.allowAddRemove)
        {
            this.EditObject(propertyObject);
        }
        if ((propertyObject is Study))
        {
            AnalyticalStudy studyType = StudiesList.LoadStudyType((propertyObject as Study)).StudyType;
            // Volume and unknown study types are treated as nothing to edit for the category's
            // visibility, though the grid has already been given the study.
            if ((studyType == AnalyticalStudy.Volume) || (studyType == AnalyticalStudy.Unknown))
            {
                propertyObject = null;
            }
        }
        if ((propertyObject != null))
        {
            // The category is shown again only if it had been visible before. This keeps it hidden
            // for good when allowAddRemove was false, because the flag is then never set.
            if (this.propertyGridCategoryReferenceVisible)
            {
                category.Visible = true;
                category.Active = true;
            }
            return;
        }
        if ((category.Visible == false))
        {
            return;
        }
        // The flag records that the category was hidden by this method, so a later non-null object
        // can bring it back.
        this.propertyGridCategoryReferenceVisible = true;
        category.Visible = false;
    }

    bool propertyGridCategoryReferenceVisible;

    internal void RefreshPropertyGrid()
    {
        if ((this.PropertyGridContainer_Field != null))
        {
            this.PropertyGridContainer_Field.PropertyGrid.Refresh();
        }
    }

    bool allowAddRemove = true;

    CategoryList CreateDrawingFeaturesList()
    {
        // Item 0 is always the configuration header and drawings start at item 1;
        // GetDrawingItemIndex and ClearDrawingFeatures depend on this.
        CategoryList categoryList = this.CreateListControl();
        ConfigureFeaturesItem configureFeaturesItem = new ConfigureFeaturesItem(this);
        configureFeaturesItem.Text = ((IResourceProvider)this.financial).GetString("Configure_Drawing_Features");
        categoryList.Items.Add(configureFeaturesItem);
        configureFeaturesItem.SetHeader(true);
        DrawingsCollection drawingsCollection = this.financial.Gallery.Analytical.Drawings;
        // The enumerator is walked by hand and disposed in the finally block when it implements
        // IDisposable, the same pattern a foreach loop uses.
        IEnumerator enumerator = drawingsCollection.GetEnumerator();
        try
        {
            while ((enumerator.MoveNext() == true))
            {
                DrawingFeature drawingFeature = (DrawingFeature)enumerator.Current;
                categoryList.Items.Add(this.CreateDrawingsListItem(drawingFeature));
            }
        }
        finally
        {
            if ((enumerator is IDisposable))
            {
                (enumerator as IDisposable).Dispose();
            }
        }
        // The first drawing is selected when one exists, otherwise the header.
        categoryList.SelectedIndex = (categoryList.Items.Count <= 1) ? 0 : 1;
        return categoryList;
    }

    internal void ClearDrawingFeatures()
    {
        // Items are removed from the end until only the header remains, which is then selected and
        // the grid category hidden.
        while ((this.DrawingFeaturesList.Items.Count > 1))
        {
            this.DrawingFeaturesList.Items.RemoveAt((this.DrawingFeaturesList.Items.Count - 1));
        }
        this.DrawingFeaturesList.SelectedIndex = 0;
        this.AddCurrentObjectCategory(null);
        this.Refresh();
    }

    int GetDrawingItemIndex(DrawingFeature drawing)
    {
        CategoryItems items = this.DrawingFeaturesList.Items;
        // The search starts at 1 to skip the header; every later item must be a DrawingsListItem.
        for (int index = 1; index < items.Count; index++)
        {
            if ((items[index] as DrawingsListItem).GetDrawingFeature() == drawing)
            {
                return index;
            }
        }
        return -1;
    }

    internal void RemoveDrawingFeature(DrawingFeature drawing)
    {
        CategoryList control = this.DrawingFeaturesList;
        int index = this.GetDrawingItemIndex(drawing);
        if ((index == -1))
        {
            return;
        }
        control.Items.RemoveAt(index);
        // When the removed item was the last one, the selection moves to the new last item. For
        // example, with the header and two drawings, removing item 2 leaves 2 items and selects
        // item 1.
        if ((index >= control.Items.Count))
        {
            control.SelectedIndex = (control.Items.Count - 1);
        }
        if ((control.SelectedIndex != -1))
        {
            this.CategoryItemActivate(control.Items[control.SelectedIndex]);
        }
        else
        {
            this.AddCurrentObjectCategory(null);
        }
        this.Refresh();
    }

    internal void AddDrawingFeature(DrawingFeature drawing)
    {
        CategoryList control = this.DrawingFeaturesList;
        control.Items.Add(this.CreateDrawingsListItem(drawing));
        // The new drawing is selected, but the bar switches to the drawing category only while it
        // is visible.
        control.SelectedIndex = (control.Items.Count - 1);
        if (this.Visible)
        {
            this.SetCurrentCategory(this.DrawingFeatures);
            this.Refresh();
        }
    }

    internal void ShowDrawingFeature(DrawingFeature drawing)
    {
        if (!this.Visible)
        {
            // Showing the bar first runs the Visible setter, which may reset the analytical
            // gallery's drag state, before the drawing is looked up.
            this.Visible = true;
        }
        int index = this.GetDrawingItemIndex(drawing);
        if ((index == -1))
        {
            return;
        }
        this.DrawingFeaturesList.SelectedIndex = index;
        this.SetCurrentCategory(this.DrawingFeatures);
        this.Refresh();
    }

    internal void UncheckDrawingFeature(DrawingFeature drawing)
    {
        CategoryList control = this.DrawingFeaturesList;
        int index = this.GetDrawingItemIndex(drawing);
        if ((index == -1))
        {
            return;
        }
        (control.Items[index] as DrawingsListItem).Checked = false;
        this.Refresh();
    }

    /// <summary>
    /// Gets the value indicating the default value of the <see cref="CategoryBar.Visible">Visible</see> property
    /// </summary>
    protected override bool DefaultVisible
    {
        get
        {
            return false;
        }
    }

    /// <summary>
    /// Gets the value indicating the default value of the <see cref="Bar.Dock">Dock</see> property
    /// </summary>
    protected override DockArea DefaultDock
    {
        get
        {
            return DockArea.Left;
        }
    }

    /// <summary>
    /// Loads the category bar images.
    /// </summary>
    void LoadImages()
    {
        // Get a reference to the image strip.
        ResourceSet resourceSet;
        // Both image strips come from the owner's res.Icons resource set, so the owner must
        // already be set.
        resourceSet = this.financial.Resources.GetResourceSet("res.Icons", null);
        this.ImageBig = ((Bitmap)resourceSet.GetObject("LegendBig.bmp", false));
        this.ImageSmall = ((Bitmap)resourceSet.GetObject("LegendSmall.bmp", false));
    }

    /// <summary>
    /// Destroys the category bar layout and reclaims the resources used for it.
    /// </summary>
    void DisposeLayout()
    {
        // Only the large image is disposed here before the categories are cleared.
        if ((this.ImageBig != null))
        {
            this.ImageBig.Dispose();
        }
        this.Categories.Clear();
        this.Click -= new CategoryEventHandler(this.CategoryButtonClick);
    }

    /// <summary>
    /// Populates the contents of the category bar.
    /// </summary>
    void CreateCategoryBarLayout()
    {
        IResourceProvider financial;
        financial = this.financial;
        // The order of these additions fixes the positions 0 to 3 that GetCategory and the
        // PriceField-based properties rely on. The first argument is the picture index for each
        // category.
        this.Add(1, financial.GetString("PriceStudiesListText"), this.CreatePriceStudiesList());
        this.Add(2, financial.GetString("TechnicalStudiesListText"), this.CreateTechnicalStudiesList());
        this.Add(0, financial.GetString("DrawingFeaturesListText"), this.CreateDrawingFeaturesList());
        this.CreatePropertyGridContainerCategory();
        this.SelectInitialCategory();
    }

    void SelectInitialCategory()
    {
        Category category = null;
        // A stored index is used only if it is within range; a stale index leaves no category
        // selected.
        if ((CurrentCategory != -1))
        {
            if ((CurrentCategory < this.Categories.Count))
            {
                category = this.Categories[CurrentCategory];
            }
        }
        else
        {
            // Without a stored index, the technical list is chosen only when the price list's
            // selection is at item 0 or absent and the technical list's selection is past its
            // first item; otherwise the price list is chosen.
            if ((this.PriceStudiesList.SelectedIndex <= 0) && (this.TechnicalStudiesList.SelectedIndex > 0))
            {
                category = this.TechnicalStudies;
            }
            else
            {
                category = this.PriceStudies;
            }
        }
        if ((category != null))
        {
            this.SetCurrentCategory(category);
        }
    }

    void CreatePropertyGridContainerCategory()
    {
        Category category = this.Categories.Add();
        // Without allowAddRemove the category stays hidden, has no client, and its visibility flag
        // stays false, so AddCurrentObjectCategory never shows it.
        category.Visible = this.allowAddRemove;
        if ((allowAddRemove))
        {
            category.Active = true;
            this.propertyGridCategoryReferenceVisible = true;
        }
        // The category's group is set to -1, unlike the list categories, which keep their default.
        category.Group = -1;
        if ((allowAddRemove))
        {
            category.Client = new CategoryClientControlHost(this.PropertyGridContainer);
        }
    }

    public AnalyticalCategoryBar()
    {
        base.ZOrder = 5;
        // Starting at -1 makes SelectInitialCategory choose from the study lists unless persisted
        // state replaces this value.
        this.CurrentCategory = -1;
        base.Dock = DockArea.Left;
    }
}
