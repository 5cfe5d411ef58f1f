/*
 * Holds member edit scope requests, one general request and one per object type, and applies them
 * to factory documents on demand, remembering each factory's original scope so it can be put back.
 * The setters accept only kEditActiveMember or kEditAllMembers and store them in a private enum in
 * which Undefined means no request. EnsureEditScope prefers the type-specific request over the
 * general ILogicVB one and changes a factory's scope only when it differs, saving the original the
 * first time per document. RestoreMemberEditScopes writes every saved original back, clears the
 * saved entries and resets all requests to Undefined.
 */
using Inventor;
using System;
using System.Collections.Generic;

namespace Autodesk.iLogic.Runtime
{
    public class ModelStatesRulesScope
    {
        /// <summary>
        /// The general request, used for any object type whose own request is Undefined;
        /// GetSpecificEditScope also returns it for ObjectTypeEditScopeEnum.All.
        /// </summary>
        private iLogicMemberEditScopeEnum _iLogicVBMemberEditScope;
        private iLogicMemberEditScopeEnum _parameterMemberEditScope;
        private iLogicMemberEditScopeEnum _featureMemberEditScope;
        private iLogicMemberEditScopeEnum _componentMemberEditScope;
        private iLogicMemberEditScopeEnum _iPropertiesMemberEditScope;
        private iLogicMemberEditScopeEnum _constraintMemberEditScope;
        private iLogicMemberEditScopeEnum _jointMemberEditScope;
        /// <summary>
        /// Keyed by factory document. Each value is a snapshot taken before the first change to
        /// that document, and later changes never overwrite it.
        /// </summary>
        private Dictionary<Document, MemberEditScopeDescription> _originalEditScope;
        /// <summary>
        /// Set while RestoreMemberEditScopes runs so that a nested call returns at once instead of
        /// iterating the dictionary again.
        /// </summary>
        private bool _inRestoreMemberEditScopes;

        public ModelStatesRulesScope()
        {
            // Store the original editScope values
            _originalEditScope = new Dictionary<Document, MemberEditScopeDescription>();
        }

        /// <summary>
        /// The named members take the values of the matching MemberEditScopeEnum members, so
        /// EnsureEditScope can compare them as ints and cast them back when assigning. Undefined is
        /// also the default value of the unassigned request fields.
        /// </summary>
        private enum iLogicMemberEditScopeEnum
        {
            Undefined = 0,
            EditActiveMember = (int)MemberEditScopeEnum.kEditActiveMember,
            EditAllMembers = (int)MemberEditScopeEnum.kEditAllMembers,
        }

        /// <summary>
        /// The request properties are write-only; their values are read only through the private
        /// fields.
        /// </summary>
        public MemberEditScopeEnum ILogicVBMemberEditScope
        {
            set
            {
                _iLogicVBMemberEditScope = GetiLogicMemberEditScopeEnum(value);
            }
        }

        public MemberEditScopeEnum ParameterMemberEditScope
        {
            set
            {
                _parameterMemberEditScope = GetiLogicMemberEditScopeEnum(value);
            }
        }

        public MemberEditScopeEnum FeatureMemberEditScope
        {
            set
            {
                _featureMemberEditScope = GetiLogicMemberEditScopeEnum(value);
            }
        }
        public MemberEditScopeEnum ComponentMemberEditScope
        {
            set
            {
                _componentMemberEditScope = GetiLogicMemberEditScopeEnum(value);
            }
        }

        public MemberEditScopeEnum IPropertiesMemberEditScope
        {
            set
            {
                _iPropertiesMemberEditScope = GetiLogicMemberEditScopeEnum(value);
            }
        }
        public MemberEditScopeEnum ConstraintMemberEditScope
        {
            set
            {
                _constraintMemberEditScope = GetiLogicMemberEditScopeEnum(value);
            }
        }
        public MemberEditScopeEnum JointMemberEditScope
        {
            set
            {
                _jointMemberEditScope = GetiLogicMemberEditScopeEnum(value);
            }
        }

        /// <summary>
        /// kEditChosenMembers and any other value throw an ArgumentException, so a chosen-members
        /// scope can never be requested through these setters.
        /// </summary>
        private iLogicMemberEditScopeEnum GetiLogicMemberEditScopeEnum(MemberEditScopeEnum value)
        {
            if (value == MemberEditScopeEnum.kEditActiveMember)
            {
                return iLogicMemberEditScopeEnum.EditActiveMember;
            }
            else if (value == MemberEditScopeEnum.kEditAllMembers)
            {
                return iLogicMemberEditScopeEnum.EditAllMembers;
            }
            else
            {
                throw new ArgumentException(Resources.ExceptionMsgs.AllowedMemberEditScopeValues);
            }
        }

        public void RestoreMemberEditScopes()
        {

            if (_inRestoreMemberEditScopes)
            {
                // Do not recurse
                return;
            }
            _inRestoreMemberEditScopes = true;
            try
            {
                // Restore only writes to the ModelStates objects and does not touch the
                // dictionary, so iterating it here is not disturbed.
                foreach (KeyValuePair<Document, MemberEditScopeDescription> pair in _originalEditScope)
                {
                    Document doc = pair.Key;

                    // Update before restoring the EditScope
                    if (doc.Dirty && doc.RequiresUpdate)
                    {
                        doc.Update();
                    }

                    pair.Value.Restore();
                }
            }
            finally
            {
                // Because this runs in a finally block, the dictionary and all requests are reset
                // even if Update or Restore throws. Any entries not yet restored when that happens
                // are dropped.
                _originalEditScope.Clear();

                _iLogicVBMemberEditScope = iLogicMemberEditScopeEnum.Undefined;
                _parameterMemberEditScope = iLogicMemberEditScopeEnum.Undefined;
                _featureMemberEditScope = iLogicMemberEditScopeEnum.Undefined;
                _componentMemberEditScope = iLogicMemberEditScopeEnum.Undefined;
                _iPropertiesMemberEditScope = iLogicMemberEditScopeEnum.Undefined;
                _constraintMemberEditScope = iLogicMemberEditScopeEnum.Undefined;
                _jointMemberEditScope = iLogicMemberEditScopeEnum.Undefined;

                _inRestoreMemberEditScopes = false;
            }
        }

        public void EnsureEditScope(Document doc, ObjectTypeEditScopeEnum objectTypeEditScope)
        {
            // Documents without a factory document get no scope handling at all.
            Document factoryDoc = ModelStateUtils.GetFactoryDocument(doc);
            if (factoryDoc == null)
            {
                return;
            }

            iLogicMemberEditScopeEnum specificEditScope = GetSpecificEditScope(objectTypeEditScope);
            // At least one request applies, either for this object type or in general.
            if (specificEditScope != iLogicMemberEditScopeEnum.Undefined || _iLogicVBMemberEditScope != iLogicMemberEditScopeEnum.Undefined)
            {
                ModelStates modelStates = ModelStateUtils.GetModelStates(factoryDoc);
                if (modelStates == null)
                {
                    return;
                }
                MemberEditScopeEnum currentEditScope = modelStates.MemberEditScope;

                // A type-specific request takes priority. For example, with a general
                // kEditActiveMember request and a parameter request of kEditAllMembers, a
                // Parameter call sets kEditAllMembers.
                if (specificEditScope != iLogicMemberEditScopeEnum.Undefined)
                {
                    if ((int)specificEditScope != (int)currentEditScope)
                    {
                        // Only the first change per document is recorded. If the original was
                        // kEditActiveMember, a parameter request switches the scope to all
                        // members, and a later feature request switches it back,
                        // RestoreMemberEditScopes still writes kEditActiveMember.
                        if (!_originalEditScope.ContainsKey(factoryDoc))
                        {
                            _originalEditScope.Add(factoryDoc, new MemberEditScopeDescription(modelStates));
                        }

                        modelStates.MemberEditScope = (MemberEditScopeEnum)specificEditScope;
                    }
                }
                else if (_iLogicVBMemberEditScope != iLogicMemberEditScopeEnum.Undefined)
                {
                    if ((int)_iLogicVBMemberEditScope != (int)currentEditScope)
                    {
                        if (!_originalEditScope.ContainsKey(factoryDoc))
                        {
                            _originalEditScope.Add(factoryDoc, new MemberEditScopeDescription(modelStates));
                        }

                        modelStates.MemberEditScope = (MemberEditScopeEnum)_iLogicVBMemberEditScope;
                    }
                }
            }
            else
            {
                // Restore it because user has not ordered any temporary change
                MemberEditScopeDescription originalScopeDescription;
                // With no request in force, the saved original is applied at once. The entry stays
                // in the dictionary, so RestoreMemberEditScopes will restore it again later.
                if (_originalEditScope.TryGetValue(factoryDoc, out originalScopeDescription))
                {
                    if (ModelStateUtils.GetModelStates(factoryDoc) == null)
                    {
                        return;
                    }
                    originalScopeDescription.Restore();
                }
            }
        }

        /// <summary>
        /// Returns true when a general or type-specific request applies, telling the caller whether
        /// the factory document matters for this object type.
        /// </summary>
        public bool IsNeededFactoryDocument(ObjectTypeEditScopeEnum objectTypeEditScope)
        {
            if (_iLogicVBMemberEditScope == iLogicMemberEditScopeEnum.Undefined &&
                GetSpecificEditScope(objectTypeEditScope) == iLogicMemberEditScopeEnum.Undefined)
            {
                return false;
            }

            return true;
        }

        /// <summary>
        /// Enum values not listed in the switch leave the result Undefined, and All maps to the
        /// general ILogicVB request.
        /// </summary>
        private iLogicMemberEditScopeEnum GetSpecificEditScope(ObjectTypeEditScopeEnum specificObjectEditScope)
        {
            iLogicMemberEditScopeEnum localEditScope = iLogicMemberEditScopeEnum.Undefined;

            switch (specificObjectEditScope)
            {
                case ObjectTypeEditScopeEnum.All:
                    localEditScope = _iLogicVBMemberEditScope;
                    break;
                case ObjectTypeEditScopeEnum.Component:
                    localEditScope = _componentMemberEditScope;
                    break;
                case ObjectTypeEditScopeEnum.Constraint:
                    localEditScope = _constraintMemberEditScope;
                    break;
                case ObjectTypeEditScopeEnum.Joint:
                    localEditScope = _jointMemberEditScope;
                    break;
                case ObjectTypeEditScopeEnum.Feature:
                    localEditScope = _featureMemberEditScope;
                    break;
                case ObjectTypeEditScopeEnum.Parameter:
                    localEditScope = _parameterMemberEditScope;
                    break;
                case ObjectTypeEditScopeEnum.iProperties:
                    localEditScope = _iPropertiesMemberEditScope;
                    break;
            }

            return localEditScope;
        }
    }
}
