/*
 * Turns WPF command invocations into an Rx stream: each Execute pushes its parameter into a
 * subject, which subscribers reach through AsObservable, while CanExecute consults an optional
 * predicate.
 */
using System;
using System.Reactive.Linq;
using System.Reactive.Subjects;
using System.Windows.Input;

namespace BelveZo.Utils
{
    public class SubjectCommand : ICommand
    {
        private readonly Predicate<Object> _canExecute;
        private readonly Subject<Object> _subject;

        public event EventHandler CanExecuteChanged;

        public SubjectCommand(Predicate<Object> canExecute = null)
        {
            _canExecute = canExecute;
            _subject = new Subject<Object>();
        }

        public bool CanExecute(Object parameter)
        {
            // With no predicate, the command is always enabled.
            if (_canExecute == null) return true;
            return _canExecute(parameter);
        }

        public void Execute(Object parameter)
        {
            _subject.OnNext(parameter);
        }

        public IObservable<Object> AsObservable()
        {
            // Hides the subject, so callers can subscribe but cannot push values.
            return _subject.AsObservable();
        }
    }
}
