/*
 * Switches a part or assembly factory document's model states to kEditAllMembers for the lifetime
 * of a using block and puts the earlier edit scope back on Dispose. The constructor records the
 * scope before changing anything, plus the chosen-members collection when that scope is
 * kEditChosenMembers. Dispose writes back only when the current scope differs from the saved one,
 * and it acts at most once.
 */
using Inventor;

namespace Autodesk.iLogic.Runtime
{
    public class ModelStatesGlobalScope : System.IDisposable
    {
        private readonly Document _doc;
        private readonly ModelStates _modelStates;
        private readonly MemberEditScopeEnum _savedEditScope;
        private readonly ObjectCollection _savedModelStatesInEdit;
        private bool _disposed;

        /// <summary>
        /// Switches to kEditAllMembers scope.
        /// Restores the previous setting on close.
        /// </summary>
        public ModelStatesGlobalScope(Document document)
        {
            _doc = document;
            // A document that is neither a part nor an assembly, or one that is not a factory,
            // leaves _modelStates null. In that case both the constructor and Dispose do nothing.
            PartDocument partDoc = document as PartDocument;
            if (partDoc != null)
            {
                PartComponentDefinition partDef = partDoc.ComponentDefinition;
                if (partDef.IsModelStateFactory)
                {
                    _modelStates = partDef.ModelStates;
                }
            }
            else
            {
                AssemblyDocument assemblyDoc = document as AssemblyDocument;
                if (assemblyDoc != null)
                {
                    AssemblyComponentDefinition assemblyDef = assemblyDoc.ComponentDefinition;
                    if (assemblyDef.IsModelStateFactory)
                    {
                        _modelStates = assemblyDef.ModelStates;
                    }
                }
            }

            if (_modelStates != null)
            {
                _savedEditScope = _modelStates.MemberEditScope;
                if (_savedEditScope == MemberEditScopeEnum.kEditChosenMembers)
                {
                    // The chosen collection must be saved here, because once the scope becomes
                    // kEditAllMembers the selection can no longer be read back.
                    _savedModelStatesInEdit = _modelStates.ModelStatesInEdit;
                }
                // A document already in kEditAllMembers is left untouched, so Dispose then finds
                // the scope unchanged and writes nothing.
                if (_modelStates.MemberEditScope != MemberEditScopeEnum.kEditAllMembers)
                {
                    _modelStates.MemberEditScope = MemberEditScopeEnum.kEditAllMembers;
                }
            }
        }

        public void Dispose()
        {
            if (!_disposed)
            {
                if (_modelStates != null)
                {
                    // If the scope already equals the saved one, for example when it was
                    // kEditAllMembers from the start, nothing is written.
                    if (_modelStates.MemberEditScope != _savedEditScope)
                    {
                        // A chosen-members scope is restored by assigning the saved collection
                        // rather than the scope enum, mirroring
                        // MemberEditScopeDescription.Restore.
                        if (_savedModelStatesInEdit != null)
                        {
                            _modelStates.ModelStatesInEdit = _savedModelStatesInEdit;
                        }
                        else
                        {
                            _modelStates.MemberEditScope = _savedEditScope;
                        }
                    }
                }
                _disposed = true;
            }
        }
    }
}
