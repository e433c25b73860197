using System;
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

    [Fact]
    public void FailingWorkClosesTheWaitWindowAndReachesTheCaller()
    {
        // A wait window still open after 5 s is closed, so a failure shows instead of a hang.
        var timer = new Timer { Interval = 5000 };
        timer.Tick += (s, e) => { foreach (var form in Application.OpenForms.OfType<PerformerForm>().ToList()) form.DialogResult = DialogResult.Cancel; };
        timer.Start();

        Assert.Equal("a", Assert.Throws<InvalidOperationException>(() => TaskRunner.Execute(async (IProgress<int> progress) => { await System.Threading.Tasks.Task.Yield(); throw new InvalidOperationException("a"); })).Message);
        Assert.Equal("b", Assert.Throws<InvalidOperationException>(() => TaskRunner.Execute(System.Threading.Tasks.Task.Run(() => { throw new InvalidOperationException("b"); }))).Message);
        timer.Stop();
    }
}
