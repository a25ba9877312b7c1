// Part of the stand-in for the missing chart core (DravoTec.WinForms): the persistence contract.
// One contract serves the designer part (DravoTec.Designer, whose persisters implement it) and the
// Annotation, CategBar and Financial parts (whose objects serialize themselves through it). Written from those callers.
using System;
using System.Drawing;
using System.Globalization;

namespace DravoTec.WinForms.Internal
{
	/// <summary>How a persister reads or writes (the persister's own flags).</summary>
	[Flags]
	public enum PersFlags
	{
		None = 0,
		KeepOldValues = 1,
		User = 2,
		FullName = 4,
		Java = 8,
	}

	/// <summary>How one object passed to IPersistBase.Serialize(string, object, string, ObjFlags) is stored.</summary>
	[Flags]
	public enum ObjFlags
	{
		None = 0,
		Object = 0x1,
		Content = 0x2,
		Collection = 0x4,
		NoType = 0x8,
		NoName = 0x10,
		Array = 0x20,
		ItemType = 0x40,
		PrefixName = 0x80,
		Reference = 0x100,
		External = 0x200,
		Reuse = 0x400,
		Ambient = 0x800,
		CloneSubObjects = 0x1000,
		DefaultContent = 0x2000,
		IgnoreSize = 0x4000,
		NoPublish = 0x8000,
		NotNull = 0x10000,
		ProblemSafe = 0x20000,
		ReadOnlyProps = 0x40000,
		Reentrant = 0x80000,
		Resource = 0x100000,
		SENSITIVE = 0x200000,
		Serialized = 0x400000,
		Store = 0x800000,
		SubObj = 0x1000000,
		Symmetric = 0x2000000,
	}

	/// <summary>A reader or writer of settings: each call reads (or writes) one named value.</summary>
	public interface IPersistBase : IDisposable
	{
		bool Start(object target, string name, PersFlags flags);
		bool Serialize(string name, ref bool value, bool defaultValue);
		bool Serialize(string name, ref int value, int defaultValue);
		bool Serialize(string name, ref short value, short defaultValue);
		bool Serialize(string name, ref double value, double defaultValue);
		bool Serialize(string name, ref float value, float defaultValue);
		bool Serialize(string name, ref string value);
		bool Serialize(string name, ref Color value);
		bool Serialize(string name, ref Point value);
		bool Serialize(string name, ref Image value);
		bool Serialize(string name, ref Font value);
		Enum Serialize(string name, Enum value, Enum defaultValue);
		object Serialize(string name, object value, string typeName, ObjFlags flags);
		PersFlags Flags { get; set; }
		int FileContents { get; set; }
		int FileVersion { get; set; }
		CultureInfo Culture { get; set; }
		EventHandler CreateObjectDelegate { get; set; }
	}

	/// <summary>An object that reads (saving false) or writes (saving true) itself through a persister.</summary>
	public interface IPersistable
	{
		void Serialize(bool saving, IPersistBase persist);
	}
}
