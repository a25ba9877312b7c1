using System;
using DravoTec.WinForms.CategBar;
using DravoTec.WinForms.Financial.Internal;

namespace DravoTec.WinForms.Financial
{
	/// <summary>
	/// A row of the studies lists in the analytical category bar: one study type, and the study
	/// of that type once one is shown or created.
	/// </summary>
	internal class StudyCategoryItem : CategoryItem
	{
		private Type studyType;
		private Study study;

		internal StudyCategoryItem(Financial financial, Type studyType)
		{
			this.studyType = studyType;
			// Until a study is linked the row shows the default name of the study type.
			Text = ((IResourceProvider)financial).GetString(StudyInfo.Name + Study.StudyNameRes);
		}

		internal StudyAttribute StudyInfo
		{
			get { return StudiesList.LoadStudyType(studyType); }
		}

		internal Type GetStudyType()
		{
			return studyType;
		}

		/// <summary>
		/// The linked study; a new study of the row's type is created on first use.
		/// </summary>
		internal Study GetStudy()
		{
			if (study == null)
				study = (Study)Activator.CreateInstance(studyType);
			return study;
		}

		internal void Update(Study study)
		{
			this.study = study;
			Checked = study.Visible;
			Text = study.Name;
		}

		internal bool Contains(Study study)
		{
			return this.study == study || study.GetType() == studyType;
		}
	}
}
