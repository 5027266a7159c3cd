/*
 * Checks that a NotateXpress component keeps what is put on it. Most tests build the component in
 * a using block, add a Layer to its Layers, and then add, change or remove tool elements in that
 * layer's Elements and read them back. The last test instead holds the component in a Container
 * and disposes it.
 */
using System.ComponentModel;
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
                // PenWidth changes after the element is already in the layer, so reading back 3
                // shows that a change made after Add is kept, not just the initializer's 0.
                mark.PenWidth = 3;
                notate.ForceAllUpdate();

                var read = Assert.IsType<RectangleTool>(Assert.Single(layer.Elements));
                Assert.Equal(new Rectangle(10, 20, 100, 50), read.BoundingRectangle);
                // The colors are compared by ARGB because Color equality also compares the name,
                // so Color.Yellow would not equal a color rebuilt from the same ARGB value.
                Assert.Equal(Color.Yellow.ToArgb(), read.FillColor.ToArgb());
                Assert.Equal(BackStyle.Transparent, read.BackStyle);
                Assert.Equal(3, read.PenWidth);
            }
        }

        [Fact]
        public void TextSetBeforeTheElementIsAddedIsKept()
        {
            using (var notate = new NotateXpress())
            {
                var layer = new Layer();
                notate.Layers.Add(layer);
                var text = new TextTool { Text = "Paid" };
                layer.Elements.Add(text);

                Assert.Equal("Paid", ((TextTool)layer.Elements[0]).Text);
            }
        }

        [Fact]
        public void RemovedElementLeavesTheLayer()
        {
            using (var notate = new NotateXpress())
            {
                var layer = new Layer();
                notate.Layers.Add(layer);
                var first = new RectangleTool { BoundingRectangle = new Rectangle(0, 0, 10, 10) };
                var second = new RectangleTool { BoundingRectangle = new Rectangle(20, 20, 10, 10) };
                layer.Elements.Add(first);
                layer.Elements.Add(second);

                layer.Elements.RemoveAt(0);

                // RemoveAt(0) takes out the first of the two elements, so the one left must be the
                // very instance held in second.
                Assert.Same(second, Assert.Single(layer.Elements));
            }
        }

        [Fact]
        public void LayerInsertedAtTheEndIsAdded()
        {
            using (var notate = new NotateXpress())
            {
                var layer = new Layer();
                // On an empty Layers, index 0 is also the end, so this checks that Insert there
                // adds the layer.
                notate.Layers.Insert(0, layer);

                Assert.Same(layer, Assert.Single(notate.Layers));
            }
        }

        /// <summary>
        /// As the image viewer holds it: in its form's components, which dispose it with the form.
        /// </summary>
        [Fact]
        public void DisposedComponentLeavesItsContainer()
        {
            using (var container = new Container())
            {
                var notate = new NotateXpress(container);
                var disposed = false;
                notate.Disposed += (s, e) => disposed = true;

                // The component is disposed on its own, before the container is; the test expects
                // Disposed to run and the component to be gone from container.Components.
                notate.Dispose();

                Assert.True(disposed);
                Assert.Empty(container.Components);
            }
        }
    }
}
