/*
 * Reads and switches the active model state of Inventor documents and assembly occurrences,
 * turning each refusal into an InvalidOperationException or ArgumentException whose message is
 * formatted with the caller's name. For a document, the setter takes the ModelStates collection
 * only from a part or assembly that is a model state factory, matches the requested name exactly,
 * and falls back to the primary state when ModelStateNameUtils recognises the name as a primary
 * name. For an occurrence, the setter tries the name as given and then its localized form. Only
 * after both fail does it inspect the occurrence to pick the most specific error.
 */
using Autodesk.iLogic.Runtime.Resources;
using Inventor;
using System;
using System.Globalization;
using DocumentTypeEnum = Inventor.DocumentTypeEnum;

namespace Autodesk.iLogic.Runtime
{
    public class ModelStateOperations
    {
        /// <summary>
        /// Drawings return an empty string without reading ModelStateName; every other document
        /// type returns the property as is, and callerName is not used.
        /// </summary>
        internal static string GetActiveModelStateName(Document doc, string callerName)
        {
            if (doc.DocumentType == DocumentTypeEnum.kDrawingDocumentObject)
            {
                return string.Empty;
            }
            return doc.ModelStateName;
        }

        /// <summary>
        /// Returns active ModelState name or null if error occures
        /// </summary>
        public static string GetActiveModelStateNameWithNoExceptions(Document doc)
        {
            // Unlike GetActiveModelStateName, drawings get no special case here. Any exception
            // thrown while reading ModelStateName is swallowed and reported as null.
            try
            {
                return doc.ModelStateName;
            }
            catch
            {
                return null;
            }
        }

        /// <summary>
        /// Sets new active ModelState.
        /// Error message differs depending on error handling setting in calling method.
        /// </summary>
        /// <param name="doc">Document to manage</param>
        /// <param name="name">New active ModelState</param>
        /// <param name="callerName">Caller name</param>
        internal static void SetActiveModelStateName(Document doc, string name, InventorServer server, string callerName)
        {
            // The type is read once and reused for the drawing, part and assembly branches and for
            // the substitute check inside the search loop.
            DocumentTypeEnum docType = doc.DocumentType;
            if (docType == DocumentTypeEnum.kDrawingDocumentObject)
            {
                // It is currently impossible to switch ModelState using API in drawing
                throw new InvalidOperationException(string.Format(CultureInfo.CurrentCulture, ExceptionMsgs.CannotSetModelStateInDrawing,
                                                                   callerName, DocumentUtils.DisplayNameExt(doc)));
            }

            // Stays null for any document type other than part or assembly, in which case the
            // method returns silently because the block guarded by modelStates != null is skipped.
            ModelStates modelStates = null;
            if (docType == DocumentTypeEnum.kPartDocumentObject)
            {
                PartComponentDefinition partDef = ((PartDocument)doc).ComponentDefinition;
                // A model state member is rejected before the factory test, so the switch can only
                // happen on the factory document itself.
                if (partDef.IsModelStateMember)
                {
                    throw new InvalidOperationException(string.Format(CultureInfo.CurrentCulture, ExceptionMsgs.CannotSetModelStateInMemberDocument,
                                                                      callerName, DocumentUtils.DisplayNameExt(doc)));
                }
                else if (partDef.IsModelStateFactory)
                {
                    modelStates = partDef.ModelStates;
                }
                else
                {
                    // Neither member nor factory means the part has no ModelStates collection to
                    // switch in.
                    throw new InvalidOperationException(string.Format(CultureInfo.CurrentCulture, ExceptionMsgs.PartHasNoModelStates,
                                                                      callerName, DocumentUtils.DisplayNameExt(doc)));
                }
            }
            else if (docType == DocumentTypeEnum.kAssemblyDocumentObject)
            {
                AssemblyComponentDefinition assemblyDef = ((AssemblyDocument)doc).ComponentDefinition;
                if (assemblyDef.IsModelStateMember)
                {
                    throw new InvalidOperationException(string.Format(CultureInfo.CurrentCulture, ExceptionMsgs.CannotSetModelStateInMemberDocument,
                                                                      callerName, DocumentUtils.DisplayNameExt(doc)));
                }
                else if (assemblyDef.IsModelStateFactory)
                {
                    modelStates = assemblyDef.ModelStates;
                }
                else
                {
                    throw new InvalidOperationException(string.Format(CultureInfo.CurrentCulture, ExceptionMsgs.AssemblyHasNoModelStates,
                                                                      callerName, DocumentUtils.DisplayNameExt(doc)));
                }
            }

            if (modelStates != null)
            {
                // The name is compared with ==, an exact, case-sensitive ordinal match, and the
                // first matching state ends the method by activating it or by throwing.
                foreach (ModelState ms in modelStates)
                {
                    if (ms.Name == name)
                    {
                        // Only assemblies reject substitute states; in a part, a substitute state
                        // with the matching name is activated like any other.
                        if (docType == DocumentTypeEnum.kAssemblyDocumentObject && ms.ModelStateType == ModelStateTypeEnum.kSubstituteModelState)
                        {
                            // At this time document can not switch to Substitute member in assembly
                            throw new InvalidOperationException(string.Format(CultureInfo.CurrentCulture, ExceptionMsgs.DocumentCannotSwitchToSubstitute,
                                                                              callerName, name));
                        }
                        // Activate is called only when the state is not already active, so
                        // requesting the current state changes nothing.
                        if (!object.ReferenceEquals(modelStates.ActiveModelState, ms))
                        {
                            ms.Activate();
                        }
                        return;
                    }
                }

                // Reached only when no state's Name equals the requested name exactly;
                // ModelStateNameUtils then decides whether the name still denotes the primary
                // state.
                ModelStateNameUtils nameUtils = new ModelStateNameUtils(server);
                if (nameUtils.IsPrimaryModelStateName(name))
                {
                    // Handle transition to Primary model state
                    if (modelStates.ActiveModelState.ModelStateType == ModelStateTypeEnum.kPrimaryModelState)
                    {
                        // Return if already active, which is allowed for backwards compatibility
                        return;
                    }
                    else
                    {
                        // The primary state is found by its type rather than its name, and the
                        // first state of that type is activated.
                        foreach (ModelState ms in modelStates)
                        {
                            if (ms.ModelStateType == ModelStateTypeEnum.kPrimaryModelState)
                            {
                                ms.Activate();
                                return;
                            }
                        }
                    }
                }

                // Also reached when the name counts as primary but no state in the collection has
                // type kPrimaryModelState.
                throw new ArgumentException(string.Format(CultureInfo.CurrentCulture, ExceptionMsgs.ModelStateNotFoundInDocument,
                                                          callerName, name, DocumentUtils.DisplayNameExt(doc)));
            }
        }

        public static void SetActiveModelStateName(ComponentOccurrence occ, string name, InventorServer server, string callerName)
        {
            // Holds the exception from the last failed assignment so the general-failure error can
            // carry it as its inner exception.
            Exception originalException = null;

            try
            {
                occ.ActiveModelState = name;
                return;
            }
            catch (Exception ex)
            {
                // We first try to use the name as it is
                // Occurrence assigns active model state using only localized model state names
                ModelStateNameUtils nameUtils = new ModelStateNameUtils(server);
                string localizedName = nameUtils.GetLocalizedName(name);
                // If localizing leaves the name unchanged, a second attempt would only repeat the
                // first one, so the first exception is kept instead.
                if (localizedName == name)
                {
                    originalException = ex;
                }
                else
                {
                    try
                    {
                        occ.ActiveModelState = localizedName;
                        return;
                    }
                    catch (Exception ex2)
                    {
                        // The exception from the localized attempt replaces the first, because it
                        // is the more recent failure.
                        originalException = ex2;
                    }
                }

                // In the following we are checking family table specific conditions for the occurrence

                if (occ.Suppressed)
                {
                    // These checks run only after both assignments have failed. They turn a
                    // generic failure into a specific message, starting with suppressed
                    // occurrences.
                    throw new InvalidOperationException(string.Format(CultureInfo.CurrentCulture, ExceptionMsgs.CannotReadModelStatesInSuppressedComponent,
                                                                      callerName, occ.Name));
                }

                // The definition is read only after the suppression check has passed.
                ComponentDefinition def = occ.Definition;
                if (def is VirtualComponentDefinition)
                {
                    throw new InvalidOperationException(string.Format(CultureInfo.CurrentCulture, ExceptionMsgs.CannotSetModelStateVirtualComponent,
                                                                      callerName, occ.Name));
                }
                else if (!ModelStateUtils.IsModelStateMember(occ, true))
                {
                    // An occurrence whose definition is not a model state member has no states to
                    // choose from, so it gets its own message.
                    throw new InvalidOperationException(string.Format(CultureInfo.CurrentCulture, ExceptionMsgs.CannotSetModelStateInComponentNotMember,
                                                                      callerName, occ.Name));
                }

                // The loop compares against the name as passed, not the localized one. A match
                // means the state exists, so the failure is reported as general and wraps
                // originalException; no match means the name is unknown.
                foreach (ModelState ms in ModelStateUtils.GetModelStates(def))
                {
                    if (ms.Name == name)
                    {
                        throw new InvalidOperationException(string.Format(CultureInfo.CurrentCulture, ExceptionMsgs.CannotSetModelStateInComponentGeneralFailure,
                                                                          callerName, name, occ.Name), originalException);
                    }
                }

                // This ArgumentException carries no inner exception, unlike the general-failure
                // case.
                throw new ArgumentException(string.Format(CultureInfo.CurrentCulture, ExceptionMsgs.ModelStateNotFoundInComponent,
                                                          callerName, name, occ.Name));
            }
        }
    }
}
