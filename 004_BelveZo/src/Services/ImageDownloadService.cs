using System;
using System.IO;
using System.Net;
using System.Reactive.Linq;
using System.Windows.Media;
using System.Windows.Media.Imaging;

namespace BelveZo.Services
{
    /// <summary>
    /// Downloads the customers' profile pictures, once each: they are kept in
    /// AppWindow.CustomerImagesCache by address.
    /// </summary>
    public class ImageDownloadService
    {
        public IObservable<ImageSource> downloadImage(string url)
        {
            return Observable.Start(() =>
            {
                lock (AppWindow.CustomerImagesCache)
                {
                    if (AppWindow.CustomerImagesCache.TryGetValue(url, out BitmapImage cached))
                        return (ImageSource)cached;
                }
                byte[] data;
                using (var client = new WebClient())
                    data = client.DownloadData(url);
                var image = new BitmapImage();
                image.BeginInit();
                image.CacheOption = BitmapCacheOption.OnLoad;
                image.StreamSource = new MemoryStream(data);
                image.EndInit();
                // Frozen, so the UI thread can use it although it was made here.
                image.Freeze();
                lock (AppWindow.CustomerImagesCache)
                    AppWindow.CustomerImagesCache[url] = image;
                return image;
            }).Catch<ImageSource, Exception>(ex =>
            {
                // A picture that can't be had leaves the row without one.
                NordaVio.Api.log?.Debug("Image " + url + ": " + ex.Message);
                return Observable.Empty<ImageSource>();
            });
        }
    }
}
