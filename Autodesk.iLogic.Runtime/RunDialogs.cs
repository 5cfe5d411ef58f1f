using Autodesk.iLogic.Runtime.Properties;
using Autodesk.iLogic.Runtime.Resources;
using Microsoft.VisualBasic.CompilerServices;
using System;
using System.Collections;
using System.Globalization;
using System.Windows.Forms;

namespace Autodesk.iLogic.Runtime
{
    /// <summary>
    /// StandardModule lets Visual Basic rule code call these members without naming the module.
    /// </summary>
    [StandardModule]
    public static class RunDialogs
    {
        /// <summary>
        /// Generic user input dialog for picking an item from a list
        /// </summary>
        /// <param name="Prompt">The text to prompt the user with. Included in the dialog as a label.</param>
        /// <param name="ListItems">The enumeration of items the user will pick from. This collection is included in the dialog as a scrollable list box.</param>
        /// <param name="DefaultValue">
        /// Optional argument which indicates the items that should be preselected for the user. If there are multiple preselected items in the list,
        /// then this must be an array containing the individual items and the ListName must be "List".
        /// </param>
        /// <param name="Title">Optional argument containing the title of the dialog. If it is omitted, then the dialog title will be set to the 
        /// value of the "Prompt" parameter.</param>
        /// <param name="ListName">Optional argument which is used to label the ListBox within the dialog. If it is omitted, the ListBox will be 
        /// labelled as "List"</param>
        /// <param name="Height">Optional argument that specifies the initial height (in pixels) of the dialog.</param>
        /// <param name="Width">Optional argument that specifies the initial width (in pixels) of the dialog.</param>
        public static object InputListBox(string Prompt, IEnumerable ListItems, object DefaultValue, string Title = "", string ListName = "", int Height = 0, int Width = 0)
        {
            // An empty or null title falls back to the prompt text.
            if (string.IsNullOrEmpty(Title))
            {
                Title = Prompt;
            }

            // The dialog constructor takes width before height.
            using (InputListBoxDialog dialog = new InputListBoxDialog(Title, ListName, Prompt, ListItems, DefaultValue, Width, Height))
            {
                // Cancel or close returns null, which cannot be told apart from choosing a null
                // item.
                if (dialog.ShowDialog() == DialogResult.OK)
                {
                    return dialog.ChosenItem;
                }
                else
                {
                    return null;
                }
            }
        }


        public static object InputListBox(string Prompt, IEnumerable ListItems, object DefaultValue, string Title, string ListName)
        {
            return InputListBox(Prompt, ListItems, DefaultValue, Title, ListName, 0, 0);
        }


        public static object InputListBox(string Prompt, IEnumerable ListItems)
        {
            return InputListBox(Prompt, ListItems, null);
        }


        public static object InputListBox(string Prompt, IEnumerable ListItems, object DefaultValue)
        {
            return InputListBox(Prompt, ListItems, DefaultValue, "");
        }


        public static object InputListBox(string Prompt, IEnumerable ListItems, object DefaultValue, string Title)
        {
            // Defaults the list label to the localized "List" resource.
            return InputListBox(Prompt, ListItems, DefaultValue, Title, Properties.Resources.List);
        }

        public static bool InputRadioBox(string Prompt, string Button1Label, string Button2Label, bool ChooseButton1, string Title)
        {
            if (string.IsNullOrEmpty(Title))
            {
                Title = Prompt;
            }
            // Equal labels are rejected because the result only reports whether button 1 was
            // checked, and two identical choices could not be told apart.
            if (Button1Label == Button2Label)
            {
                throw new ArgumentException(string.Format(CultureInfo.CurrentCulture, ExceptionMsgs.SecondRadioBoxLabelIsTheSame, Button2Label));
            }
            using (GenericRadioButtonBox radioBox = new GenericRadioButtonBox(Title, Prompt, Button1Label, Button2Label, ChooseButton1))
            {
                // The dialog result is ignored. Closing the box still returns the current
                // selection, which starts as ChooseButton1.
                radioBox.ShowDialog();
                return radioBox.RadioButton1.Checked;
            }
        }

        public static bool InputRadioBox(string Prompt, string Button1Label, string Button2Label)
        {
            return InputRadioBox(Prompt, Button1Label, Button2Label, true, "");
        }


        public static bool InputRadioBox(string Prompt, string Button1Label, string Button2Label, bool ChooseButton1)
        {
            return InputRadioBox(Prompt, Button1Label, Button2Label, ChooseButton1, "");
        }
    }
}
