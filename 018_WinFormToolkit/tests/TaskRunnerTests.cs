using System.Linq;
using System.Windows.Forms;
using Task;
using Task.Form;
using WinFormToolkit;
using Xunit;

public class TaskRunnerTests
{
    private class AskingTask : Task.Task
    {
        public MessageBoxResponse Answer;
        public override string Name => "Dotaz";

        public override void Run()
        {
            InitializeProgressReporter(2);
            Progress.NextStep();
            Answer = ShowMessageBox("Pokračovat?", "Import", Task.MessageBoxOptions.YESNO, Task.MessageBoxIcon.QUESTION);
        }
    }

    [Fact]
    public void ShowsProgressAndHandsTheAnswerBackToTheTask()
    {
        var task = new AskingTask();
        int shownProgress = -1;
        string shownTitle = null;
        var timer = new Timer { Interval = 100 };
        timer.Tick += (s, e) =>
        {
            var box = Application.OpenForms.Cast<Form>().FirstOrDefault(f => !(f is PerformerForm) && f.Visible);
            if (box == null) return;
            timer.Stop();
            shownProgress = Application.OpenForms.OfType<PerformerForm>().Single().Progress.Value;
            shownTitle = box.Text;
            box.DialogResult = DialogResult.Yes;
        };
        timer.Start();

        TaskRunner.Execute(task);

        Assert.Equal(50, shownProgress);
        Assert.Equal("Import", shownTitle);
        Assert.Equal(MessageBoxResponse.YES, task.Answer);
    }
}
