<?php // Placeholder for download_vpp.php of the ArecX6 web server: the real script is not part of this source.
