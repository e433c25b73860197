/*
 * Counts completed steps against a total set once by Init and raises ProgressChanged with the
 * rounded percentage only when it changes. A sub-counter's percentages are scaled into the
 * parent's slice for its current step, and the sub-counter's messages are re-raised through the
 * parent with the original sender.
 */
using System;
namespace TaskKit
{
    public class ProgressCounter : IProgressCounter
    {
        #region fields
        private int progress = 0;
        private int step;
        private int? total;

        #endregion


        #region events

        public event EventHandler<int> ProgressChanged;
        public event EventHandler<string> MessageChanged;

        #endregion

        /// <summary>
        /// Init may be called only once, and Next needs it first because total.Value throws while
        /// total is unset.
        /// </summary>
        public void Init(int total)
        {
            if (this.total.HasValue)
                throw new InvalidOperationException($"ProgressCounter has been already initialised.");
            this.total = total;
        }

        public void Next()
        {
            var newProgress = Convert.ToInt32((100.0 * ++step) / total.Value);

            if (newProgress != progress) ProgressChanged?.Invoke(this, newProgress);
            progress = newProgress;
        }

        public ProgressCounter CreateSubCounter()
        {
            ProgressCounter subCounter = new ProgressCounter();
            subCounter.ProgressChanged += (sender, e) =>
            {
                //Handle progress changed from sub counter
                int newProgress = Convert.ToInt32(1.0 / total.Value * e + 100.0 * step / total.Value);

                if (newProgress != progress)
                    ProgressChanged?.Invoke(this, newProgress);
                progress = newProgress;

            };
            subCounter.MessageChanged += (sender, e) =>
            {
                MessageChanged?.Invoke(sender, e);
            };

            return subCounter;
        }
    }
}
