// Stands in for C1.C1Zip (ComponentOne zip library): C1ZStreamWriter/C1ZStreamReader, streams that
// write and read zlib data (RFC 1950: header, deflate, Adler-32), handing on to SharpZipLib.
using System;
using System.IO;
using ICSharpCode.SharpZipLib.Zip.Compression;
using ICSharpCode.SharpZipLib.Zip.Compression.Streams;

namespace C1.C1Zip
{
    public class C1ZStreamWriter : Stream
    {
        private readonly DeflaterOutputStream _z;

        public C1ZStreamWriter(Stream baseStream)
        {
            _z = new DeflaterOutputStream(baseStream, new Deflater(Deflater.DEFAULT_COMPRESSION, false)) { IsStreamOwner = true };
        }

        public override bool CanRead => false;
        public override bool CanSeek => false;
        public override bool CanWrite => true;
        public override long Length => throw new NotSupportedException();
        public override long Position { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public override void Flush() => _z.Flush();
        public override int Read(byte[] buffer, int offset, int count) => throw new NotSupportedException();
        public override long Seek(long offset, SeekOrigin origin) => throw new NotSupportedException();
        public override void SetLength(long value) => throw new NotSupportedException();
        public override void Write(byte[] buffer, int offset, int count) => _z.Write(buffer, offset, count);

        // Closing finishes the zlib data (deflate end and Adler-32) and closes the underlying stream.
        protected override void Dispose(bool disposing)
        {
            if (disposing) _z.Dispose();
            base.Dispose(disposing);
        }
    }

    public class C1ZStreamReader : Stream
    {
        private readonly InflaterInputStream _z;

        public C1ZStreamReader(Stream baseStream)
        {
            _z = new InflaterInputStream(baseStream, new Inflater(false)) { IsStreamOwner = true };
        }

        public override bool CanRead => true;
        public override bool CanSeek => false;
        public override bool CanWrite => false;
        public override long Length => throw new NotSupportedException();
        public override long Position { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public override void Flush() { }
        public override int Read(byte[] buffer, int offset, int count) => _z.Read(buffer, offset, count);
        public override long Seek(long offset, SeekOrigin origin) => throw new NotSupportedException();
        public override void SetLength(long value) => throw new NotSupportedException();
        public override void Write(byte[] buffer, int offset, int count) => throw new NotSupportedException();

        protected override void Dispose(bool disposing)
        {
            if (disposing) _z.Dispose();
            base.Dispose(disposing);
        }
    }
}
