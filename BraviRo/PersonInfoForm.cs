/*
 * Shows a person record as a read-only grid with one row per public field whose value turns into
 * non-empty text. FillGridForPerson clears the grid, reads each field by reflection and passes its
 * value to FieldText. FieldText formats coded texts, dates, times and identifier arrays, and gives
 * null for any other non-string value.
 */
using System.Linq;
using System.Reflection;
using System.Windows.Forms;

namespace BraviRo
{
    /// <summary>
    /// نمایش مشخصات فرد در قالب جدول: براي هر ويژگي مقدار دار يک سطر با نام و مقدار آن
    /// </summary>
    public class PersonInfoForm : Form
    {
        private readonly DataGridView mGrid = new DataGridView();

        public PersonInfoForm()
        {
            Text = "مشخصات فرد";
            Width = 500;
            Height = 600;
            mGrid.Dock = DockStyle.Fill;
            mGrid.ReadOnly = true;
            mGrid.AllowUserToAddRows = false;
            mGrid.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill;
            mGrid.Columns.Add("Field", "Field");
            mGrid.Columns.Add("Value", "Value");
            Controls.Add(mGrid);
        }

        /// <summary>
        /// پر کردن جدول با ويژگي هاي مقدار دار فرد
        /// </summary>
        public void FillGridForPerson(SDK.DataModel.PersonInfoVO Person)
        {
            // Rows are cleared before the null check, so a null person leaves an empty grid
            // instead of the previous person's rows.
            mGrid.Rows.Clear();
            if (Person == null)
            {
                return;
            }
            // Fields are listed, not properties.
            foreach (FieldInfo field in typeof(SDK.DataModel.PersonInfoVO).GetFields())
            {
                string value = FieldText(field.GetValue(Person));
                // Empty text, such as a date with no year, adds no row.
                if (!string.IsNullOrEmpty(value))
                {
                    mGrid.Rows.Add(field.Name, value);
                }
            }
        }

        private static string FieldText(object value)
        {
            // Coded texts show their value, dates year/month/day and times hour:minute:second.
            SDK.DataModel.DO_CODED_TEXT coded = value as SDK.DataModel.DO_CODED_TEXT;
            if (coded != null)
            {
                return coded.Value;
            }
            SDK.DataModel.DO_DATE date = value as SDK.DataModel.DO_DATE;
            if (date != null)
            {
                // A null Year gives null; otherwise there is no padding, so Year 1402, Month 3,
                // Day 7 gives "1402/3/7".
                return date.Year == null ? null : date.Year + "/" + date.Month + "/" + date.Day;
            }
            SDK.DataModel.DO_TIME time = value as SDK.DataModel.DO_TIME;
            if (time != null)
            {
                return time.Hour == null ? null : time.Hour + ":" + time.Minute + ":" + time.Second;
            }
            SDK.DataModel.DO_IDENTIFIER[] identifiers = value as SDK.DataModel.DO_IDENTIFIER[];
            if (identifiers != null)
            {
                // Null entries are skipped, so an empty array gives "" and no row.
                return string.Join(", ", identifiers.Where(i => i != null).Select(i => i.ID));
            }
            // Any other non-string value gives null.
            return value as string;
        }
    }
}
