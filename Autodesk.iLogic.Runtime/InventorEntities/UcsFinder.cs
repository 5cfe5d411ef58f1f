/*
 * Resolves a named user coordinate system either in the host document or inside one component
 * occurrence, falling back to origin work planes when the name is "origin" and no UCS has that
 * name. UcsInComponent pairs the occurrence, which is null for the host document, with a
 * UcsOrOrigin, and derives a transformation matrix from both. UcsOrOrigin always holds three work
 * plane slots in XY, XZ, YZ order, so a plane index means the same thing for a UCS and for an
 * origin. UcsWorkplaneInComponent adds a plane index to that pairing.
 */
using System;
using Inventor;
using Document = Inventor.Document;
using System.Globalization;
using Autodesk.iLogic.Types;
using Autodesk.iLogic.Runtime.Resources;

namespace Autodesk.iLogic.Runtime.InventorEntities
{
	public static class UcsFinder
	{
		public static UcsInComponent GetUcs(Inventor.Document document, ComponentArgument component, string ucsName, string visibleCallerName)
		{
			UserCoordinateSystem ucs;
			ComponentOccurrence occurrence = null;
			// For the containing assembly the lookup runs on the document itself and occurrence
			// stays null, so the result carries no occurrence.
			if (ComponentArgument.IsContainingAssembly(component) )
			{
				UserCoordinateSystems systems;
				// Any document that is not a part is cast as an assembly here.
				if (document.DocumentType == DocumentTypeEnum.kPartDocumentObject)
					systems = ((Inventor.PartDocument)document).ComponentDefinition.UserCoordinateSystems;
				else
					systems = ((Inventor.AssemblyDocument)document).ComponentDefinition.UserCoordinateSystems;
				ucs = GetUcs(systems, ucsName);
				if (ucs == null)
				{
					// A real UCS named "origin" wins over the fallback; string.Equals is ordinal
					// and case-sensitive, so "Origin" with no such UCS throws.
					if (string.Equals(ucsName, UcsOrOrigin.OriginName))
						return new UcsInComponent(document);
					else
						throw new System.ArgumentException(string.Format(ExceptionMsgs.UcsNotFoundInDocument, visibleCallerName, ucsName, document.DisplayName));
				}
			}
			else
			{
                occurrence = AssemblyUtil.FindComponent(document, component, visibleCallerName, ucsName);
                
                // Suppressed components are rejected before their definition is read.
                if (occurrence.Suppressed)
					throw new System.ArgumentException(string.Format(System.Globalization.CultureInfo.CurrentCulture, ExceptionMsgs.ComponentIsSuppressed, visibleCallerName, occurrence.Name));

				ucs = GetUcsInComponent(occurrence, ucsName);
				if (ucs == null)
				{
					if (string.Equals(ucsName, UcsOrOrigin.OriginName))
						return new UcsInComponent(occurrence);
					else
						throw new System.ArgumentException(string.Format(ExceptionMsgs.UcsNotFound, visibleCallerName, ucsName, ComponentArgument.GetDisplayName(component)));
				}
			}
			// On the host-document path occurrence is still null here.
			return new UcsInComponent(occurrence, ucs);
		}

		/// <summary>
		/// Returns null when the definition is neither a part nor an assembly, or when no UCS has
		/// the name.
		/// </summary>
		public static UserCoordinateSystem GetUcsInComponent(ComponentOccurrence componentOccurrence, string ucsName)
		{
			ComponentDefinition definition = componentOccurrence.Definition;
			UserCoordinateSystems systems = null;
			UserCoordinateSystem ucs = null;
			if (definition is PartComponentDefinition)
				systems = ((PartComponentDefinition)definition).UserCoordinateSystems;
			else if (definition is AssemblyComponentDefinition)
				systems = ((AssemblyComponentDefinition)definition).UserCoordinateSystems;

			if (systems != null)
				ucs = GetUcs(systems, ucsName);

			return ucs;
		}

		/// <summary>
		/// Return UCS or null if not found
		/// </summary>
		public static UserCoordinateSystem GetUcs(UserCoordinateSystems ucSystems, string ucsName)
		{
			// Any exception from the indexer, such as for an unknown name, becomes null, which
			// callers use to choose the origin fallback or their own error.
			try
			{
				return ucSystems[ucsName];
			}
			catch { }

			return null;
		}
	}

	public class UcsInComponent
	{
		public ComponentOccurrence Occurrence { get; }
		public UcsOrOrigin Ucs { get; }

		internal UcsInComponent(ComponentOccurrence occurrence, UserCoordinateSystem ucs)
		{
			Occurrence = occurrence;
			Ucs = new UcsOrOrigin(ucs);
		}

		internal UcsInComponent(ComponentOccurrence occurrence)
		{
			Occurrence = occurrence;
			// Uses the origin planes of the component's own document; if that document is not a
			// part or assembly, all three slots stay null.
			Ucs = new UcsOrOrigin(occurrence.Definition.Document as Document);
		}

		internal UcsInComponent(Document doc)
		{
			Ucs = new UcsOrOrigin(doc);
		}

		/// <summary>
		/// True when both refer to the same occurrence (both null for the host) and are either both
		/// origins or the same UCS object.
		/// </summary>
		public bool CoordinateSystemsAreTheSame(UcsInComponent other)
		{
			return Occurrence == other.Occurrence && Ucs.IsSameUcs(other.Ucs);
		}

		internal Matrix Transformation
		{
			get
			{
				// UCS in a component: the occurrence transform is premultiplied onto a copy of the
				// UCS matrix, leaving the matrix returned by the UCS unchanged; a host origin
				// yields null, so callers must handle that.
				if (Ucs.IsUcs)
				{
					if (Occurrence != null)
					{
						var transformation = Ucs.Ucs.Transformation.Copy();
						transformation.PreMultiplyBy(Occurrence.Transformation);
						return transformation;
					}
					else
					{
						return Ucs.Ucs.Transformation;
					}
				}
				else
				{
					if (Occurrence != null)
					{
						return Occurrence.Transformation;
					}
					else
					{
						return null;
					}
				}
			}
		}

		/// <summary>
		/// Index 0, 1, 2 maps to XY, XZ, YZ; any other index gives null. GetWorkplaneIndex is the
		/// inverse and returns -1 for a plane that is none of the three.
		/// </summary>
		public static WorkPlane GetWorkPlane(UserCoordinateSystem ucs, int index)
		{
			switch (index)
			{
				default: return null;
				case 0: return ucs.XYPlane;
				case 1: return ucs.XZPlane;
				case 2: return ucs.YZPlane;
			}
		}

		public static int GetWorkplaneIndex(UserCoordinateSystem ucs, WorkPlane wp)
		{
			if (wp == ucs.XYPlane) return 0;
			else if (wp == ucs.XZPlane) return 1;
			else if (wp == ucs.YZPlane) return 2;
			else return -1;
		}
	}

	public class UcsWorkplaneInComponent
	{
		public int PlaneIndex { get; }
		public UcsOrOrigin Ucs => UcsInComponent.Ucs;
		public ComponentOccurrence Occurrence => UcsInComponent.Occurrence;
		public UcsInComponent UcsInComponent { get; }

		public UcsWorkplaneInComponent(ComponentOccurrence occurrence, UserCoordinateSystem ucs, int planeIndex)
		{
			UcsInComponent = new UcsInComponent(occurrence, ucs);
			PlaneIndex = planeIndex;
		}

		public UcsWorkplaneInComponent(ComponentOccurrence occurrence, int planeIndex)
		{
			UcsInComponent = new UcsInComponent(occurrence);
			PlaneIndex = planeIndex;
		}

		public UcsWorkplaneInComponent(Document document, int planeIndex)
		{
			UcsInComponent = new UcsInComponent(document);
			PlaneIndex = planeIndex;
		}
	}

	public class UcsOrOrigin
	{
		/// <summary>
		/// Reported as Name for origins and compared case-sensitively during lookup.
		/// </summary>
		public const string OriginName = "origin";

		public UserCoordinateSystem Ucs { get; }
		public bool IsUcs => Ucs != null;
		public string Name
		{
			get
			{
				if (Ucs == null)
					return OriginName;
				return Ucs.Name;
			}
		}
		public WorkPlane[] Workplanes { get; } = new WorkPlane[3];

		internal UcsOrOrigin(UserCoordinateSystem ucs)
		{
			Ucs = ucs;
			for (int i = 0; i < 3; ++i)
			{
				Workplanes[i] = UcsInComponent.GetWorkPlane(ucs, i);
			}
		}

		internal UcsOrOrigin(Document doc)
		{
			if (doc == null)
				return;
			// The collection is indexed from 1, so items 3, 2, 1 fill slots 0, 1, 2, matching the
			// XY, XZ, YZ order used for a UCS.
			WorkPlanes planes;
			if (doc.DocumentType == DocumentTypeEnum.kPartDocumentObject)
				planes = (doc as PartDocument).ComponentDefinition.WorkPlanes;
			else if (doc.DocumentType == DocumentTypeEnum.kAssemblyDocumentObject)
				planes = (doc as AssemblyDocument).ComponentDefinition.WorkPlanes;
			else
				return;
			 // default origin order is (yz,xz,xy), but our order is (xy, xz, yz)
			Workplanes[0] = planes[3];
			Workplanes[1] = planes[2];
			Workplanes[2] = planes[1];
		}

		public WorkPlane GetWorkPlane(int index)
		{
			// An index outside 0 to 2 throws, unlike the static GetWorkPlane, which returns null.
			return Workplanes[index];
		}

		/// <summary>
		/// Any two origins compare equal regardless of document; two UCS values compare by
		/// reference.
		/// </summary>
		public bool IsSameUcs(UcsOrOrigin other)
		{
			if (IsUcs != other.IsUcs)
				return false;
			return !IsUcs || Ucs == other.Ucs;
		}
	}
}
