/*
 * Captures a ModelStates object's member edit scope when constructed and writes it back through
 * Restore. When the scope was kEditChosenMembers, it also keeps the chosen ModelStatesInEdit
 * collection, and Restore assigns that collection instead of the scope enum.
 */
using Inventor;

namespace Autodesk.iLogic.Runtime
{
    public class MemberEditScopeDescription
    {
        public MemberEditScopeDescription(ModelStates states)
        {
            this._modelStates = states;
            this.MemberEditScope = states.MemberEditScope;
            if (this.MemberEditScope == MemberEditScopeEnum.kEditChosenMembers)
            {
                this.ModelStatesInEdit = states.ModelStatesInEdit;
            }
        }

        public void Restore()
        {
            if (MemberEditScope == MemberEditScopeEnum.kEditChosenMembers)
            {
                _modelStates.ModelStatesInEdit = this.ModelStatesInEdit;
            }
            else
            {
                _modelStates.MemberEditScope = this.MemberEditScope;
            }
        }

        public MemberEditScopeEnum MemberEditScope { get; private set; }
        public ObjectCollection ModelStatesInEdit { get; private set; }

        private ModelStates _modelStates;
    }
}
