using System;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using System.Reflection;
using System.Windows.Forms;
using Xunit;

[assembly: CollectionBehavior(DisableTestParallelization = true)]

// Drives a form as a person would: clicks its button and, from a timer that ticks inside the
// modal loops, answers its file dialog and closes each message box.
static class Ui
{
    const BindingFlags Hidden = BindingFlags.NonPublic | BindingFlags.Instance;

    // A folder that is never deleted, so the folder the file dialog remembers always exists.
    public static readonly string Folder = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), "xml-demos-tests")).FullName;

    public static string File(string name, string text = null)
    {
        string path = Path.Combine(Folder, name);
        System.IO.File.Delete(path);
        if (text != null)
            System.IO.File.WriteAllText(path, text);
        return path;
    }

    public static T Get<T>(object owner, string name)
    {
        for (var type = owner.GetType(); type != null; type = type.BaseType)
        {
            var field = type.GetField(name, Hidden | BindingFlags.DeclaredOnly);
            if (field != null)
                return (T)field.GetValue(owner);
            var property = type.GetProperty(name, Hidden | BindingFlags.DeclaredOnly);
            if (property != null)
                return (T)property.GetValue(owner);
        }
        throw new MissingMemberException(name);
    }

    // Clicks the button, picks path in the dialog (null: Cancel) and returns each message box
    // shown, as its title, a new line and its text.
    public static List<string> Click(Form form, string button, string dialog, string path)
    {
        var messages = new List<string>();
        var fileDialog = Get<FileDialog>(form, dialog);
        bool answered = false;
        form.Show();
        using (var timer = new Timer { Interval = 50 })
        {
            timer.Tick += delegate
            {
                foreach (var box in Application.OpenForms.Cast<Form>().Where(f => f.GetType().Name == "MessageBoxForm").ToList())
                {
                    messages.Add(box.Text + "\n" + Get<string>(box, "msgbox_text"));
                    box.Close();
                }
                if (!answered && Get<Form>(fileDialog, "form").Visible)
                {
                    answered = true;
                    if (path == null)
                        Get<Button>(fileDialog, "cancelButton").PerformClick();
                    else
                    {
                        Get<ComboBox>(fileDialog, "fileNameComboBox").Text = path;
                        Get<Button>(fileDialog, "openSaveButton").PerformClick();
                    }
                }
            };
            timer.Start();
            Get<Button>(form, button).PerformClick();
        }
        return messages;
    }
}
