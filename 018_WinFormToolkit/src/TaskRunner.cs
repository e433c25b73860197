/*
 * Runs work while a modal progress window is shown. Task.Task and FormTask objects, and plain
 * delegates wrapped in FakeTask, go through a SingleTaskPerformer. The other overloads show a
 * PerformerForm and start the work from its Load event. When the work ends they set DialogResult,
 * which closes the modal form so the caller, blocked in ShowDialog, continues. Reports from the
 * work reach the form's progress bar through a Progress<int>. The Task-based Execute overloads
 * capture a failure and rethrow it after the form closes, while the TryExecute overloads show
 * failures in a message box, as described at each.
 */
using System;
using System.Reflection;
using System.Threading.Tasks;
using System.Windows.Forms;
using Task;
using Task.Form;
using TaskKit;
using MessageBoxIcon = System.Windows.Forms.MessageBoxIcon;

namespace WinFormToolkit
{
    public static class TaskRunner
    {
        public static void Execute(Task.Task task)
        {
            using (var performer = new SingleTaskPerformer())
            {
                performer.RunTask(task);
            }
        }

        public static void Execute(FormTask task)
        {
            using (var performer = new SingleTaskPerformer())
            {
                performer.RunTask(task);
            }
        }

        public static void Execute(Action action)
        {
            // Uses the same default title as the Func<TResult> and Task<TResult> overloads.
            Execute("Vyčkejte prosím", action);
        }

        /// <summary>
        /// The title becomes the FakeTask's Name.
        /// </summary>
        public static void Execute(string title, Action action)
        {
            Execute(new FakeTask(title, action));
        }

        public static void Execute(Action<IProgress<int>> action)
        {
            using (var form = new PerformerForm())
            {
                // Progress<int> posts each report to the synchronization context that is current
                // when it is constructed. Here that is the thread calling Execute, so the handler
                // updates the bar on that thread rather than on the worker thread.
                var progress = new Progress<int>();
                progress.ProgressChanged += (s, e) =>
                {
                    // Each report switches the bar to Continuous and sets its value. The value
                    // must lie within the bar's Minimum and Maximum, or the setter throws.
                    form.Progress.Style = ProgressBarStyle.Continuous;
                    form.Progress.Value = e;
                };

                // Work starts only once the form has loaded. Task.Run keeps the action off the UI
                // thread, so the dialog stays responsive.
                form.Load += async (s, e) =>
                           {
                               try
                               {
                                   await System.Threading.Tasks.Task.Run(() => action(progress));
                               }
                               finally
                               {
                                   // Setting DialogResult on a modal form closes it, so the
                                   // ShowDialog call below returns. Because this is in finally, it
                                   // happens whether the action finishes or throws.
                                   form.DialogResult = DialogResult.OK;
                               }
                           };

                form.ShowDialog();
            }
        }

        public static void Execute(Action<IProgressCounter> action)
        {
            using (var form = new PerformerForm())
            {
                var progress = new Progress<int>();
                progress.ProgressChanged += (s, e) =>
                {
                    form.Progress.Style = ProgressBarStyle.Continuous;
                    form.Progress.Value = e;
                };

                var progressCounter = new ProgressCounter();
                // Each counter change is forwarded into the Progress<int>, so it reaches the bar
                // through the same handler.
                progressCounter.ProgressChanged += (s, i) => ((IProgress<int>)progress).Report(i);

                form.Load += async (s, e) =>
                             {
                                 try
                                 {
                                     await System.Threading.Tasks.Task.Run(() => action(progressCounter));
                                 }
                                 finally
                                 {
                                     form.DialogResult = DialogResult.OK;
                                 }
                             };

                form.ShowDialog();
            }
        }

        public static TResult Execute<TResult>(Func<IProgress<int>, TResult> function) where TResult : class
        {
            // Stays null unless the function returns a value.
            TResult result = null;

            using (var form = new PerformerForm())
            {
                var progress = new Progress<int>();
                progress.ProgressChanged += (s, e) =>
                {
                    form.Progress.Style = ProgressBarStyle.Continuous;
                    form.Progress.Value = e;
                };

                form.Load += async (s, e) =>
                {
                    try
                    {
                        // The assignment runs after the awaited Task.Run, back in the Load
                        // handler, before the form is closed.
                        result = await System.Threading.Tasks.Task.Run(() => function(progress));
                    }
                    finally
                    {
                        form.DialogResult = DialogResult.OK;
                    }
                };

                form.ShowDialog();
            }

            return result;
        }

        public static void Execute(Func<IProgress<int>, System.Threading.Tasks.Task> action)
        {
            using (var form = new PerformerForm())
            {
                var progress = new Progress<int>();
                progress.ProgressChanged += (s, e) =>
                {
                    form.Progress.Style = ProgressBarStyle.Continuous;
                    form.Progress.Value = e;
                };

                // Holds a failure from the Load handler so it can be rethrown on the caller's
                // thread after ShowDialog returns. The rethrow is inside the using block, so the
                // form is still disposed afterwards.
                Exception exception = null;

                form.Load += async (s, e) =>
                {
                    try
                    {
                        // Unlike the Action overloads, the function is called on the UI thread and
                        // only the task it returns is awaited. Any work before its first await
                        // therefore runs on the UI thread.
                        await action(progress);
                    }
                    catch (Exception ex)
                    {
                        exception = ex;
                    }
                    finally
                    {
                        form.DialogResult = DialogResult.OK;
                    }
                };

                form.ShowDialog();

                if (exception != null)
                {
                    throw exception;
                }
            }
        }

        public static void TryExecute(Func<IProgress<int>, System.Threading.Tasks.Task> action)
        {
            using (var form = new PerformerForm())
            {
                var progress = new Progress<int>();
                progress.ProgressChanged += (s, e) =>
                {
                    form.Progress.Style = ProgressBarStyle.Continuous;
                    form.Progress.Value = e;
                };

                form.Load += async (s, e) =>
                {
                    try
                    {
                        await action(progress);
                    }
                    catch (Exception exception)
                    {
                        // The message box appears while the progress form is still open. The form
                        // closes only after the message box is dismissed.
                        MessageBox.Show(
                            exception.Message,
                            exception.GetType().Name,
                            MessageBoxButtons.OK,
                            MessageBoxIcon.Error);
                    }

                    // This is outside finally, but exceptions from the action are already caught
                    // above, so the form still closes.
                    form.DialogResult = DialogResult.OK;
                };

                form.ShowDialog();
            }
        }

        public static void Execute(System.Threading.Tasks.Task task)
        {
            using (var form = new PerformerForm())
            {
                Exception exception = null;

                form.Load += async (s, e) =>
                {
                    try
                    {
                        // The task is only awaited here, not started. It must already be running
                        // for the form to close.
                        await task;
                    }
                    catch (Exception ex)
                    {
                        exception = ex;
                    }
                    finally
                    {
                        form.DialogResult = DialogResult.OK;
                    }
                };

                form.ShowDialog();

                if (exception != null)
                {
                    throw exception;
                }
            }
        }

        public static void TryExecute(System.Threading.Tasks.Task task)
        {
            try
            {
                Execute(task);
            }
            catch (TargetInvocationException exception)
            {
                MessageBox.Show(
                    exception.InnerException.Message,
                    exception.InnerException.GetType().Name,
                    MessageBoxButtons.OK,
                    MessageBoxIcon.Error);
            }
        }

        public static TResult Execute<TResult>(Func<TResult> func)
        {
            return Execute("Vyčkejte prosím", func);
        }

        public static TResult Execute<TResult>(string title, Func<TResult> func)
        {
            // Result is read from the FakeTask after the performer's using block ends.
            var task = new FakeTask<TResult>(title, func);

            using (var performer = new SingleTaskPerformer())
            {
                performer.RunTask(task);
            }

            return task.Result;
        }

        public static TResult Execute<TResult>(System.Threading.Tasks.Task<TResult> task)
        {
            return Execute("Vyčkejte prosím", task);
        }

        public static TResult Execute<TResult>(string title, System.Threading.Tasks.Task<TResult> task)
        {
            // Remains default(TResult) unless the awaited task completes successfully.
            TResult result = default(TResult);

            using (var form = new PerformerForm())
            {
                Exception exception = null;

                form.Load += async (s, e) =>
                {
                    try
                    {
                        result = await task;
                    }
                    catch (Exception ex)
                    {
                        exception = ex;
                    }
                    finally
                    {
                        form.DialogResult = DialogResult.OK;
                    }
                };

                // Only this overload sets the form's caption. The other PerformerForm overloads
                // keep the form's own text.
                form.Text = title;
                form.ShowDialog();

                if (exception != null)
                {
                    throw exception;
                }
            }

            return result;
        }
    }
}
