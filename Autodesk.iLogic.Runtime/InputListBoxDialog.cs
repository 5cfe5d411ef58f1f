/*
 * Shows a form with a title, a label, read-only instructions and a list box, and reports the
 * selected item through ChosenItem. The constructors only store the items and default value.
 * OnLoad adds the items to the list, applies any requested width and height, widens the list box
 * to fit its text when no width was fixed, and preselects the default value by text or by number.
 */
namespace Autodesk.iLogic.Runtime
{
   using System;
   using Microsoft.VisualBasic;

   [Microsoft.VisualBasic.CompilerServices.DesignerGenerated()]
   public partial class InputListBoxDialog : System.Windows.Forms.Form
   {
      private System.Collections.IEnumerable ListItems;
      private object DefaultValue;
      private int heightWanted;
      private int widthWanted;
      /// <summary>
      /// Upper limit, in pixels, for the automatic list box width.
      /// </summary>
      private const int MaximumAutoWidth = 1000;

      public InputListBoxDialog(string DialogTitle, string ListName, string Instructions, System.Collections.IEnumerable items, object defaultValue)
      {
         InitializeComponent();
         this.Text = DialogTitle;
         RichTextBox1.Text = Instructions;
         this.ListItems = items;
         this.DefaultValue = defaultValue;
         Label1.Text = ListName;
      }

      /// <summary>
      /// width and height are device-independent units that OnLoad converts to pixels. The other
      /// constructor leaves both at 0, which keeps the designed size.
      /// </summary>
      public InputListBoxDialog(string DialogTitle, string ListName, string Instructions, System.Collections.IEnumerable items, object defaultValue, int width, int height)
         : this(DialogTitle, ListName, Instructions, items, defaultValue)
      {
         this.heightWanted = height;
         this.widthWanted = width;
      }

      public object ChosenItem
      {
         get { return ListBox1.SelectedItem; }
      }

      protected override void OnLoad(System.EventArgs e)
      {
         base.OnLoad(e);

         if (ListItems == null)
         {
            // With no items, OnLoad also skips sizing and default selection.
            return;
         }

         var dpiConverter = new DpiConverter(this);

         // This method populates the dialog on demand
         widthWanted = dpiConverter.DipToPixelsInX(widthWanted);
         heightWanted = dpiConverter.DipToPixelsInY(heightWanted);

         bool lockedWidth = false;
         // A requested size is applied only when it exceeds the form's minimum size. Only a width
         // applied this way turns off the automatic list box widening.
         if (widthWanted > this.MinimumSize.Width)
         {
            this.Width = widthWanted;
            lockedWidth = true;
         }
         if (heightWanted > this.MinimumSize.Height)
         {
            this.Height = heightWanted;
         }

         foreach (var item in ListItems)
         {
            ListBox1.Items.Add(item);
         }

         if (!lockedWidth)
         {
            AdjustListBoxWidth();
         }

         if (DefaultValue != null)
         {
            var searchValue = DefaultValue.ToString();
            // The exact match on the default's text finds items held as strings. If it fails, both
            // the default and the items are converted to numbers, so a default of 2.5 selects a
            // double item 2.5000004.
            if (ListBox1.Items.Contains(searchValue))
            {
               ListBox1.SelectedItem = searchValue;
            }
            else
            {
               double dValue = 0;
               try
               {
                  dValue = Convert.ToDouble(DefaultValue);

                  // If DefaultValue is a number, then search for number.
                  foreach (var item in ListBox1.Items)
                  {
                     double dItemVal = Convert.ToDouble(item);
                     double threshold = 1E-6;
                     if (Math.Abs(dValue - dItemVal) < threshold) //Numbers must be within 0.000001 of each other to be considered a match.
                     {
                        ListBox1.SelectedItem = item;
                        break;
                     }
                  }
               }
               catch
               {
               }
            }
         }
      }

      /// <summary>
      /// Measures each item's text in the list box font and sets the width to the widest plus 16
      /// pixels, kept between the list box's minimum width and 1000. Example: a widest item of
      /// 180.4 gives (int)180.4 + 16 = 196.
      /// </summary>
      private void AdjustListBoxWidth()
      {
         if (ListBox1.Items.Count == 0)
         {
            return;
         }

         float maxWidth = 0;
         using (var graphics = ListBox1.CreateGraphics())
         {
            foreach (var item in ListBox1.Items)
            {
               string s = item.ToString();
               var stringSize = graphics.MeasureString(s, ListBox1.Font);
               if (stringSize.Width > maxWidth)
               {
                  maxWidth = stringSize.Width;
               }
            }
         }
         int calcWidth = (int)maxWidth + 16;
         calcWidth = Math.Max(calcWidth, ListBox1.MinimumSize.Width);
         ListBox1.Width = Math.Min(calcWidth, MaximumAutoWidth);
      }

      // We could use AutoSize=True with AutoSizeMode=GrowAndShrink for this, but
      // that would allow the textboxes to resize the entire form outside of our control.
      // That is not what we wish. So we instead use the ContentsResized event with 
      // fixed height values, this keeps all the container size values outside of 
      // our control.
      private void OnTextboxContentsResized(object sender,
                                            System.Windows.Forms.ContentsResizedEventArgs e)
      {
         var txt = (System.Windows.Forms.RichTextBox)sender;
         // Resizes the instructions box to its text height plus 5 pixels each time its content
         // size changes.
         txt.Height = (e.NewRectangle.Height + 5);
      }
   }
}
