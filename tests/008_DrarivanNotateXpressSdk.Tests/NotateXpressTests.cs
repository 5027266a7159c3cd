using System.Drawing;
using Drarivan.NotateXpressSdk;
using Xunit;

namespace DrarivanNotateXpressSdk.Tests
{
    public class NotateXpressTests
    {
        /// <summary>
        /// As the image viewer marks a field: a filled rectangle on a new layer.
        /// </summary>
        [Fact]
        public void AnnotationSetOnALayerIsReadBack()
        {
            using (var notate = new NotateXpress())
            {
                var layer = new Layer();
                notate.Layers.Add(layer);
                var mark = new RectangleTool
                {
                    BoundingRectangle = new Rectangle(10, 20, 100, 50),
                    PenWidth = 0,
                    FillColor = Color.Yellow,
                    BackStyle = BackStyle.Transparent
                };
                layer.Elements.Add(mark);
                mark.PenWidth = 3;
                notate.ForceAllUpdate();

                var read = Assert.IsType<RectangleTool>(Assert.Single(layer.Elements));
                Assert.Equal(new Rectangle(10, 20, 100, 50), read.BoundingRectangle);
                Assert.Equal(Color.Yellow.ToArgb(), read.FillColor.ToArgb());
                Assert.Equal(BackStyle.Transparent, read.BackStyle);
                Assert.Equal(3, read.PenWidth);
            }
        }
    }
}
