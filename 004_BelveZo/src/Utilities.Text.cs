using System.Text.RegularExpressions;
using System.Windows;
using System.Windows.Controls;
using System.Windows.Documents;
using System.Windows.Input;
using System.Windows.Media;

namespace BelveZo
{
    public static partial class Utilities
    {
        /// <summary>
        /// A marked part of a text: §TAG_BOLD:words§ is bold, §TAG_LINK:words§ is a link in the
        /// Accent colour that runs the handler given to ElaborateText.
        /// </summary>
        private static readonly Regex TAG = new Regex("§TAG_(BOLD|LINK):(.*?)§");

        /// <summary>
        /// Shows the toast at the top of the window (from any thread).
        /// </summary>
        public static void ShowToast(string title, string message)
        {
            MainWindow.instance.Dispatcher.Invoke(() =>
            {
                MainWindow.instance.noConnectionToastTitle.Text = title;
                MainWindow.instance.noConnectionToastText.Text = message;
                MainWindow.instance.retry.Visibility = MainWindow.lastRequest != null ? Visibility.Visible : Visibility.Collapsed;
                MainWindow.instance.noConnectionToast.Visibility = Visibility.Visible;
            });
        }

        public static void HideToast()
        {
            MainWindow.instance.Dispatcher.Invoke(() => MainWindow.instance.noConnectionToast.Visibility = Visibility.Collapsed);
        }

        /// <summary>
        /// Adds text to the paragraph, its §TAG_ markers turned into bold runs and links.
        /// </summary>
        public static void ElaborateText(ref Paragraph paragraph, string text, MouseButtonEventHandler onLinkClick = null)
        {
            int start = 0;
            foreach (Match tag in TAG.Matches(text))
            {
                paragraph.Inlines.Add(new Run(text.Substring(start, tag.Index - start)));
                var run = new Run(tag.Groups[2].Value);
                if (tag.Groups[1].Value == "BOLD")
                    run.FontWeight = FontWeights.Bold;
                else
                {
                    run.Foreground = Application.Current.Resources["Accent"] as SolidColorBrush;
                    run.TextDecorations = TextDecorations.Underline;
                    run.Cursor = Cursors.Hand;
                    if (onLinkClick != null)
                        run.MouseLeftButtonDown += onLinkClick;
                }
                paragraph.Inlines.Add(run);
                start = tag.Index + tag.Length;
            }
            paragraph.Inlines.Add(new Run(text.Substring(start).TrimEnd('\r', '\n')));
        }

        /// <summary>
        /// Paints every occurrence of words in the box's text with brush.
        /// </summary>
        public static void HighLightText(RichTextBox box, string words, SolidColorBrush brush)
        {
            TextPointer position = box.Document.ContentStart;
            while (position != null)
            {
                if (position.GetPointerContext(LogicalDirection.Forward) == TextPointerContext.Text)
                {
                    int index = position.GetTextInRun(LogicalDirection.Forward).IndexOf(words);
                    if (index >= 0)
                    {
                        var found = new TextRange(position.GetPositionAtOffset(index), position.GetPositionAtOffset(index + words.Length));
                        found.ApplyPropertyValue(TextElement.ForegroundProperty, brush);
                        position = found.End;
                        continue;
                    }
                }
                position = position.GetNextContextPosition(LogicalDirection.Forward);
            }
        }
    }
}
